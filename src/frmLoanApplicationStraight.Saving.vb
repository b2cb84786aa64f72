' Loads the lookup lists and detail grids of a loan application form from MySQL, and saves, adds
' and deletes its loan record. A loan type chosen from FillData_LoanType's list drives
' FillData_LoanCharges, which binds that type's charge types and passes the first one to
' Enter_InterestRate to copy rates and terms into the form. FillData_Amortization and
' FillData_Comaker reload their grids for the form-level Loan_ID through adapters whose commands
' are set up elsewhere. A new loan needs a starting number picked first and then an unused
' document number; SaveDataTable then writes the loan, co-maker and transaction-detail tables and
' resolves Loan_ID. Every method reads or writes Rows(0) of the form-level loan table as the
' single current loan, and reports errors through message boxes instead of rethrowing.
Imports MySql.Data.MySqlClient
Partial Public Class frmLoanApplicationStraight
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Binds ComboBoxChargesType1 to the charge types of loan type idgl4. loaded_data is False
    ''' while the combo is rebound and is set back to True in Finally, so it is True again on every
    ''' exit, including after an error.
    ''' </summary>
    Private Sub FillData_LoanCharges(ByVal idgl4 As String)
        Dim myTableLoan As New DataTable
        Dim myAdapter As New MySqlDataAdapter
        Dim myCommand As New MySqlCommand
        Try
            myCommand.Connection = myConn
            myCommand.CommandText = "SELECT idloan_charges_type, loan_charges_type FROM loan_charges_type WHERE idgl4=@idgl4"
            myCommand.Parameters.AddWithValue("@idgl4", idgl4)
            ' Removing the old tables first makes Fill create a new "loan_charges" table, so
            ' Tables(0) below holds only this query's rows and not rows added to an earlier
            ' result.
            myDataSetLoanCharges.Tables.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataSetLoanCharges, "loan_charges")
            loaded_data = False
            If myDataSetLoanCharges.Tables(0).Rows.Count > 0 Then

                ComboBoxChargesType1.DataSource = myDataSetLoanCharges.Tables(0)
                ComboBoxChargesType1.DisplayMember = "loan_charges_type"
                ComboBoxChargesType1.ValueMember = "idloan_charges_type"
                ' With rows present, the combo's first entry becomes the selected value, and its
                ' rates and terms are copied into the form at once.
                Enter_InterestRate(ComboBoxChargesType1.SelectedValue)


            Else

                ' With no rows, the text is blanked and the empty table is still bound, so the
                ' previous loan type's charge types do not stay listed; the rate fields keep their
                ' old values because Enter_InterestRate is not called.
                ComboBoxChargesType1.Text = ""

                ComboBoxChargesType1.DataSource = myDataSetLoanCharges.Tables(0)
                ComboBoxChargesType1.DisplayMember = "loan_charges_type"
                ComboBoxChargesType1.ValueMember = "idloan_charges_type"

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myTableLoan.Dispose()
            myAdapter.Dispose()
            myCommand.Dispose()
            loaded_data = True


        End Try
    End Sub

    ''' <summary>
    ''' Copies one charge type's interest rate, service rate, term type and add-on settings into the
    ''' form controls. interest_type and terms_type are not declared here, so they are form-level
    ''' fields that keep the last loaded values. If no row matches, nothing changes.
    ''' </summary>
    Private Sub Enter_InterestRate(ByVal idloan_charges_type As String)
        Dim myTableGL As New DataTable
        Dim myAdapter As New MySqlDataAdapter
        Dim myCommand As New MySqlCommand
        Try
            myCommand.Connection = myConn
            myCommand.CommandText = "SELECT interest_rate, interest_type, terms, terms_type, service_rate, interest_add_on, service_add_on FROM loan_charges_type WHERE idloan_charges_type=@idloan_charges_type "
            myCommand.Parameters.AddWithValue("@idloan_charges_type", idloan_charges_type)
            myTableGL.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myTableGL)
            With myTableGL
                If myTableGL.Rows.Count > 0 Then
                    Dim rate, terms, service_rate As Decimal
                    Dim interest_add_on, service_add_on As Boolean

                    rate = 0 : terms = 0 : service_rate = 0 : interest_add_on = False : service_add_on = False

                    ' Each item is converted implicitly to a Decimal or Boolean, so a DBNull in
                    ' any of these columns raises a cast error before the text boxes are written,
                    ' and the catch shows its message.
                    rate = .Rows(0).Item("interest_rate")
                    interest_type = .Rows(0).Item("interest_type")
                    terms = .Rows(0).Item("terms")
                    terms_type = .Rows(0).Item("terms_type")
                    service_rate = .Rows(0).Item("service_rate")
                    interest_add_on = .Rows(0).Item("interest_add_on")
                    service_add_on = .Rows(0).Item("service_add_on")

                    TextBoxInterestRate.Text = rate
                    LabelInterestType.Text = "Interest Rate / " & interest_type
                    LabelTerms.Text = "Terms / " & terms_type

                    TextBoxServiceFeeRate.Text = service_rate
                    ' Interest is either added on or deducted in advance, so exactly one of the
                    ' two buttons is set here.
                    If interest_add_on = True Then
                        RadioButtonAddOn1.Checked = interest_add_on
                    Else
                        RadioButtonDeductedInAdvance1.Checked = True
                    End If
                    If service_add_on = True Then
                        CheckBoxServiceFeeAmortize.Checked = service_add_on
                    Else
                        CheckBoxServiceFeeAmortize.Checked = False
                    End If

                    ' Only a DAY term type forces the mode of payment to the first list entry;
                    ' other term types leave the user's choice as it is.
                    If terms_type = "DAY" Then
                        ComboBoxModePayment.SelectedIndex = 0
                    End If

                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myTableGL.Dispose()
            myAdapter.Dispose()
            myCommand.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Fills ComboBoxLoanType with the project's subsidiary debit GL accounts, which serve as loan
    ''' types.
    ''' </summary>
    Private Sub FillData_LoanType()
        'fill up loan type
        Dim myTableGL As New DataTable
        Dim myAdapter As New MySqlDataAdapter
        Dim myCommand As New MySqlCommand
        Try
            myCommand.Connection = myConn
            ' The expression shows short_name where it is not null and gl4_name otherwise. MySQL
            ' resolves ORDER BY gl4_name to this select alias first, so the list is sorted by the
            ' name that is shown.
            myCommand.CommandText = "SELECT idgl4, if(isnull(short_name),gl4_name,short_name) as gl4_name FROM gl4 WHERE idproject=@idproject AND subsidiary='1' AND debit='1' ORDER BY gl4_name"
            myCommand.Parameters.AddWithValue("@idproject", ProjectID)
            myTableGL.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataSetLoanType, "gl4")
            If myDataSetLoanType.Tables(0).Rows.Count > 0 Then
                ComboBoxLoanType.DataSource = myDataSetLoanType.Tables(0)
                ComboBoxLoanType.DisplayMember = "gl4_name"
                ComboBoxLoanType.ValueMember = "idgl4"
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myTableGL.Dispose()
            myAdapter.Dispose()
            myCommand.Dispose()
        End Try
    End Sub

    Private Sub FillData_Amortization()
        Try
            myDataSetAmortization.Tables.Clear()
            myAdapterAmortization.SelectCommand.Parameters("@idloan").Value = Loan_ID
            myAdapterAmortization.Fill(myDataSetAmortization, "amort")

            myBindingSourceAmortization.DataSource = myDataSetAmortization.Tables(0)
            DataGridViewAmortization.DataSource = myBindingSourceAmortization
            With DataGridViewAmortization
                'sort display
                .Columns("pay_order").DisplayIndex = 0
                .Columns("date_payment").DisplayIndex = 1
                .Columns("principal").DisplayIndex = 2
                .Columns("interest").DisplayIndex = 3
                .Columns("service").DisplayIndex = 4
                .Columns("amount").DisplayIndex = 5
                .Columns("balance").DisplayIndex = 6
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the co-makers for the current Loan_ID. The grid and BindingNavigatorComaker share
    ''' one binding source, so rows added or removed through the navigator are the same rows
    ''' SaveDataTable later writes with myAdapterComaker.
    ''' </summary>
    Private Sub FillData_Comaker()
        Try
            myDataSetComaker.Tables.Clear()
            myAdapterComaker.SelectCommand.Parameters("@idloan").Value = Loan_ID
            myAdapterComaker.Fill(myDataSetComaker, "comaker")

            myBindingSourceComaker.DataSource = myDataSetComaker.Tables(0)
            With DataGridViewCoMaker
                .DataSource = myBindingSourceComaker
                BindingNavigatorComaker.BindingSource = myBindingSourceComaker
                'sort display
                .Columns("doc_num").DisplayIndex = 0
                .Columns("client_code").DisplayIndex = 1
                .Columns("account_name").DisplayIndex = 2
                .Columns("gl4_name").DisplayIndex = 3
                .Columns("amount").DisplayIndex = 4
                ' The id columns are placed after the readable data columns.
                .Columns("idcomaker").DisplayIndex = 5
                .Columns("idloan").DisplayIndex = 6
                .Columns("idaccount_register").DisplayIndex = 7
                .Columns("idclient").DisplayIndex = 8
                .Columns("idgl4").DisplayIndex = 9
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Offers to save pending edits on the loan-select dataset. Validate and EndEdit come first so
    ''' that an edit still in a control reaches the row and HasChanges sees it. Answering No leaves
    ''' the changes in the dataset.
    ''' </summary>
    Private Sub CheckforChanges()
        Try
            Me.Validate()

            myBindingSourceLoanSelect.EndEdit()

            If myDataSetLoanSelect.HasChanges Then
                Dim iReply As Integer
                iReply = MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, Text)
                If iReply = vbYes Then
                    myAdapterLoanSelect.Update(myDataSetLoanSelect.Tables(0))
                    MsgBox("Save successful.", MsgBoxStyle.Information, Text)
                End If
            End If

        Catch ex As Exception
            ' Errors are mapped by message text with Like wildcards, checked in order, so a
            ' message containing both "Column" and "Duplicate" gets the empty-column text.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Text)
            Else
                MsgBox(ex.Message)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when the save step finishes without an exception, including when nothing had
    ''' changed; any exception returns False after its message is shown.
    ''' </summary>
    Private Function SaveDataTable() As Boolean
        SaveDataTable = False
        Try
            ' DoEvents lets the wait cursor paint before the blocking database calls.
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            Me.Validate()

            myBindingSourceLoan.EndEdit()
            myBindingSourceComaker.EndEdit()
            myBindingSourceTranDet.EndEdit()

            ' All three adapters are updated whenever any one dataset has changes. An unchanged
            ' table gives Update nothing to send. The loan is written before its co-makers and
            ' transaction details.
            If myDataSetLoan.HasChanges Or myDataSetComaker.HasChanges Or myDataSetTranDet.HasChanges Then
                myAdapterLoan.Update(myDataSetLoan.Tables(0))
                myAdapterComaker.Update(myDataSetComaker.Tables(0))
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                ' When the insert left idloan empty in the row, GetLastID supplies the id and it
                ' is written into the row, so the reread below returns it either way.
                If IsDBNull(myDataSetLoan.Tables(0).Rows(0).Item("idloan")) Then
                    Loan_ID = GetLastID()
                    myDataSetLoan.Tables(0).Rows(0).Item("idloan") = Loan_ID
                End If
                ' The loan adapter may bring the new id back into the row itself (ModuleCommands).
                Loan_ID = myDataSetLoan.Tables(0).Rows(0).Item("idloan")

                Format_TextBox()

            End If

            ' The buttons disabled by AddNewRecord come back here, and the close button stops
            ' offering Cancel. This also happens when there was nothing to save.
            ButtonDelete.Enabled = True
            ButtonStartingNumber.Enabled = True
            ButtonAdd.Enabled = True
            ButtonSearch.Enabled = True
            btnClose.Text = "Close"

            SaveDataTable = True
        Catch ex As Exception
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Text)
            ElseIf ex.Message Like "*Out of range*" Then
                MsgBox("Out of range. Try again.", MsgBoxStyle.Exclamation, Text)
            Else
                MsgBox(ex.Message)
            End If
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Function

    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        Try
            ' Users without admin status or the add right, and posted loans, return with no
            ' message.
            If Not (gbAdminStatus Or AddRight) Then
                Exit Sub
            End If
            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If
            If SaveDataTable() Then
                MsgBox("Save successful.", MsgBoxStyle.Information, Text)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Starts a new loan. A starting number must have been picked through StartingNumber; the
    ''' document picker then searches from it, and cancelling the picker returns before anything
    ''' changes.
    ''' </summary>
    Private Sub AddNewRecord()
        Try
            If Not (gbAdminStatus Or AddRight) Then
                Exit Sub
            End If

            If TextBoxStartingNumber.Text = "" Then
                MsgBox("Please enter Starting number.", MsgBoxStyle.Information, Text)
                ButtonStartingNumber.Focus()
                Exit Sub
            End If

            Dim loan_doc_num As String = Nothing
            Dim loan_iddoc_num As String = Nothing

            fSelectDocumentUnused.iddoc_type_pass = DocType_ID
            fSelectDocumentUnused.iddoc_num_search_pass = StartingNumber_iddoc_num

            If fSelectDocumentUnused.ShowDialog = Windows.Forms.DialogResult.OK Then
                loan_doc_num = fSelectDocumentUnused.doc_num_return
                loan_iddoc_num = fSelectDocumentUnused.iddoc_num_return
            Else
                Exit Sub
            End If

            Dim date_created As Date = GetServerDate()
            ' The new loan has no id until it is saved; Cancel shows the loan kept here again.
            If btnClose.Text <> "Cancel" Then Loan_ID_BeforeAdd = Loan_ID
            Loan_ID = 0
            ' Clearing the loan table makes the new row Rows(0), which is the row SaveDataTable,
            ' SelectClient and the delete button read.
            myDataSetLoan.Tables(0).Clear()
            Dim row As DataRow = myDataSetLoan.Tables(0).NewRow
            row.Item("idproject") = ProjectID
            row.Item("iddoc_num") = loan_iddoc_num
            row.Item("doc_num") = loan_doc_num

            ' doc_date comes from a second server-date call, so it can differ slightly from
            ' date_created.
            row.Item("doc_date") = GetServerDate()
            row.Item("idgl4") = System.DBNull.Value
            row.Item("idclient") = System.DBNull.Value
            row.Item("idusers") = gsUserID


            'loan
            row.Item("idloan_charges_type") = System.DBNull.Value
            row.Item("loan_amount") = 0
            row.Item("interest_rate") = 0
            row.Item("service_rate") = 0
            row.Item("amortization") = 0
            row.Item("numberpayment") = 0
            row.Item("idmodepayment") = 4
            row.Item("principal") = 0
            row.Item("interest") = 0
            row.Item("service_fee") = 0
            row.Item("service_amortize") = False
            row.Item("terms") = 0
            row.Item("date_granted") = date_created
            row.Item("first_paydate") = date_created
            row.Item("maturity") = date_created
            row.Item("notes") = System.DBNull.Value
            row.Item("released") = False
            row.Item("restructured") = False
            row.Item("litigation") = False
            row.Item("closed") = False
            row.Item("diminishing") = False
            row.Item("addon") = True
            row.Item("deducted") = False
            row.Item("posted") = False
            row.Item("cancelled") = False
            row.Item("date_created") = date_created
            row.Item("loan_status") = System.DBNull.Value
            row.Item("loan_balance") = 0
            row.Item("interest_forward") = 0
            row.Item("declining") = False
            row.Item("payroll") = False

            myDataSetLoan.Tables(0).Rows.Add(row)
            ' The document number is marked as used as soon as the row is added, not when it is
            ' saved. The delete button releases it through DocumentUnUsed.
            DocumentUsed(loan_iddoc_num)

            TabControlLoanApplication.SelectedTab = TabPageLoanApplication
            Format_TextBox()

            ' The child grids are emptied for the new loan. These use Tables(0), so the datasets
            ' must already have been filled once; otherwise the error is shown in a message box.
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

            ' While this reads "Cancel", a second add keeps Loan_ID_BeforeAdd unchanged.
            ' SaveDataTable sets it back to "Close".
            btnClose.Text = "Cancel"

            ButtonSelectClient.Focus()

            RefreshTotals_Amortization()
            RefreshTotals()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAdd.Click
        AddNewRecord()

    End Sub

    ''' <summary>
    ''' Only admins may delete, and never a posted loan. The document id is read before the row is
    ''' removed, because afterwards the row's values are no longer readable. It is released only
    ''' after Update succeeds, since an exception skips the rest of the block.
    ''' </summary>
    Private Sub ButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDelete.Click
        Try
            If Not gbAdminStatus Then Exit Sub
            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If
            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                Dim iddoc_num As String = myDataSetLoan.Tables(0).Rows(0).Item("iddoc_num")
                myBindingSourceLoan.RemoveCurrent()
                myBindingSourceLoan.EndEdit()
                ' Update sends the DELETE for the row removed through the binding source.
                myAdapterLoan.Update(myDataSetLoan.Tables(0))
                Loan_ID = 0
                ButtonDelete.Enabled = False
                ButtonSave.Enabled = False
                ButtonSelectClient.Enabled = False
                DocumentUnUsed(iddoc_num)
                MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        End Try
    End Sub

    Private Sub ButtonStartingNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStartingNumber.Click
        StartingNumber()
    End Sub
    ''' <summary>
    ''' Lets the user pick the starting document number for this document type. Its id is kept for
    ''' AddNewRecord's picker, and cancelling leaves both earlier values in place.
    ''' </summary>
    Private Sub StartingNumber()
        Try
            If Not (gbAdminStatus Or AddRight) Then
                Exit Sub
            End If
            fSelectStartingNumber.iddoc_type_pass = DocType_ID

            If fSelectStartingNumber.ShowDialog = Windows.Forms.DialogResult.OK Then
                TextBoxStartingNumber.Text = fSelectStartingNumber.doc_num_return
                StartingNumber_iddoc_num = fSelectStartingNumber.iddoc_num_return
            End If
            ButtonAdd.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the chosen client's code, name and id into the current loan row. A loan row must
    ''' exist, so with an empty table the assignment fails and its message is shown.
    ''' </summary>
    Private Sub SelectClient()
        Try
            If Not (gbAdminStatus Or AddRight) Then
                Exit Sub
            End If

            If fSelectClient.ShowDialog = Windows.Forms.DialogResult.OK Then
                myDataSetLoan.Tables(0).Rows(0).Item("client_code") = fSelectClient.client_code_return
                myDataSetLoan.Tables(0).Rows(0).Item("account_name") = fSelectClient.client_name_return
                myDataSetLoan.Tables(0).Rows(0).Item("idclient") = fSelectClient.Idclient_return
                TextBoxLoanAmount.Focus()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonSelectClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelectClient.Click
        SelectClient()
    End Sub

    ''' <summary>
    ''' Allows only digits, backspace (8) and the period (46). A rejected key is replaced by
    ''' assigning an empty string, which converts to the null character and is not inserted. After
    ''' that replacement its code is 0, so the period check below does not run for it.
    ''' </summary>
    Private Sub TextBoxLoanAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxLoanAmount.KeyPress
        If Char.IsNumber(e.KeyChar) = False And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then
            e.KeyChar = ""
        End If
        'in case of fraction accept only onle decimal point (.)
        If Asc(e.KeyChar) = 46 Then
            ' A period is refused when the text already contains one, so at most one decimal point
            ' can be typed.
            If InStr(TextBoxLoanAmount.Text, ".", CompareMethod.Text) <> 0 Then
                'if 46 exist already
                e.KeyChar = ""
            End If
        End If
    End Sub

End Class
