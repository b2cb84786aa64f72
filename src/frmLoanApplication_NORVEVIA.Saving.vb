' Loads lookup lists and child grids for the loan application form, and creates, saves and deletes
' its single loan record through MySQL data adapters. FillData_LoanCharges lists the charge types
' of one loan-type account and passes the selected one to Enter_InterestRate, which fills the
' rate, term and service-fee boxes. AddNewRecord needs a starting number from StartingNumber,
' claims a document number and puts one default row into the loan table. SaveDataTable writes that
' row along with the co-maker, transaction-detail and PDC tables, and captures the new loan id in
' Loan_ID. The form-level Loan_ID, the btnClose caption and the button enabled states carry the
' add, save and delete mode between these methods.
Imports MySql.Data.MySqlClient
Imports System.Math

Partial Public Class frmLoanApplication_NORVEVIA
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lists the charge types tied to one gl4 account id in ComboBoxChargesType1. When any exist,
    ''' it loads the selected one's rates through Enter_InterestRate.
    ''' </summary>
    Private Sub FillData_LoanCharges(ByVal idgl4 As String)

        Dim myDataTable As New DataTable
        Dim myAdapter As New MySqlDataAdapter
        Dim myCommand As New MySqlCommand

        Try
            myCommand.Connection = myConn
            myCommand.CommandText = "SELECT idloan_charges_type, loan_charges_type " & _
                                    "FROM loan_charges_type " &
                                    "WHERE idgl4=@idgl4"
            myCommand.Parameters.AddWithValue("@idgl4", idgl4)

            ' Clearing the tables first makes Fill create a fresh "loan_charges" table at index 0,
            ' so Tables(0) below holds only this query's rows.
            myDataSetLoanCharges.Tables.Clear()

            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataSetLoanCharges, "loan_charges")

            If myDataSetLoanCharges.Tables(0).Rows.Count > 0 Then
                ComboBoxChargesType1.DataSource = myDataSetLoanCharges.Tables(0)
                ComboBoxChargesType1.DisplayMember = "loan_charges_type"
                ComboBoxChargesType1.ValueMember = "idloan_charges_type"

                ' After binding, SelectedValue is the id of the row the combo shows, so the rate
                ' boxes match the listed charge type.
                Enter_InterestRate(ComboBoxChargesType1.SelectedValue)
            Else
                ' With no rows, the empty table is still bound so the entries of a previous loan
                ' type no longer show. The rate boxes keep their old values because
                ' Enter_InterestRate is not called.
                ComboBoxChargesType1.Text = ""
                ComboBoxChargesType1.DataSource = myDataSetLoanCharges.Tables(0)
                ComboBoxChargesType1.DisplayMember = "loan_charges_type"
                ComboBoxChargesType1.ValueMember = "idloan_charges_type"
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myDataTable.Dispose()
            myAdapter.Dispose()
            myCommand.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Reads one charge type row, copies its rate, term and service-fee settings into the form,
    ''' then recomputes the number of payments. If the id matches no row, nothing on the form
    ''' changes.
    ''' </summary>
    Private Sub Enter_InterestRate(ByVal idloan_charges_type As String)


        Dim myDataTable As New DataTable
        Dim myAdapter As New MySqlDataAdapter
        Dim myCommand As New MySqlCommand

        Try
            Dim interest_rate As Decimal
            Dim terms As Decimal
            Dim service_rate As Decimal
            Dim interest_add_on As Boolean
            Dim service_add_on As Boolean
            Dim service_amount As Decimal

            myCommand.Connection = myConn
            myCommand.CommandText = "SELECT interest_rate, interest_type, terms, terms_type, service_rate, interest_add_on, service_add_on, service_amount " & _
                                    "FROM loan_charges_type " & _
                                    "WHERE idloan_charges_type=@idloan_charges_type "
            myCommand.Parameters.AddWithValue("@idloan_charges_type", idloan_charges_type)

            myDataTable.Clear()

            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataTable)

            With myDataTable
                If myDataTable.Rows.Count > 0 Then

                    ' Nullable numeric columns fall back to these zeros when the database holds
                    ' NULL.
                    interest_rate = 0.0
                    terms = 0.0
                    service_rate = 0.0
                    interest_add_on = False
                    service_add_on = False
                    service_amount = 0.0

                    If Not IsDBNull(.Rows(0).Item("interest_rate")) Then
                        interest_rate = .Rows(0).Item("interest_rate")
                    End If
                    ' interest_type and terms_type are form-level fields, not locals, so they stay
                    ' set after this method returns.
                    interest_type = .Rows(0).Item("interest_type")
                    If Not IsDBNull(.Rows(0).Item("terms")) Then
                        terms = .Rows(0).Item("terms")
                    End If
                    terms_type = .Rows(0).Item("terms_type")
                    If Not IsDBNull(.Rows(0).Item("service_rate")) Then
                        service_rate = .Rows(0).Item("service_rate")
                    End If
                    interest_add_on = .Rows(0).Item("interest_add_on")
                    service_add_on = .Rows(0).Item("service_add_on")
                    If Not IsDBNull(.Rows(0).Item("service_amount")) Then
                        service_amount = .Rows(0).Item("service_amount")
                    End If

                    TextBoxInterestRate.Text = interest_rate
                    LabelInterestType.Text = "Interest Rate / " & interest_type & " %"
                    TextBoxTerms.Text = terms
                    LabelTerms.Text = "Terms / " & terms_type
                    TextBoxServiceFeeRate.Text = service_rate
                    ' Two decimals, a leading zero and parentheses for negatives: 0.5 shows as
                    ' "0.50" and -12 as "(12.00)".
                    TextBoxServiceFeeFixAmt.Text = FormatNumber(service_amount, 2, TriState.True, TriState.True)

                    ' Either the add-on radio or the deducted-in-advance radio ends up checked, so
                    ' the interest mode follows the row's flag.
                    If interest_add_on Then
                        RadioButtonAddOn1.Checked = interest_add_on
                    Else
                        RadioButtonDeductedInAdvance1.Checked = True
                    End If

                    If service_add_on Then
                        CheckBoxServiceFeeAddOn.Checked = service_add_on
                    Else
                        CheckBoxServiceFeeAddOn.Checked = False
                    End If

                    ' Only a "DAY" term type changes the payment mode, to the first entry; other
                    ' term types leave the current choice.
                    If terms_type = "DAY" Then
                        ComboBoxModePayment.SelectedIndex = 0
                    End If

                    ' Runs after every box is filled so the payment count is computed from this
                    ' charge type's values.
                    Calculate_NumberPayment()

                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myDataTable.Dispose()
            myAdapter.Dispose()
            myCommand.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Fills ComboBoxLoanType with the current project's gl4 accounts flagged subsidiary and debit,
    ''' sorted by name.
    ''' </summary>
    Private Sub FillData_LoanType()

        Dim myDataTable As New DataTable
        Dim myAdapter As New MySqlDataAdapter
        Dim myCommand As New MySqlCommand

        Try
            myCommand.Connection = myConn
            ' The display name is short_name when set and gl4_name otherwise, so the list sorts by
            ' whichever name is shown.
            myCommand.CommandText = "SELECT idgl4, if(isnull(short_name),gl4_name,short_name) as gl4_name " & _
                                    "FROM gl4 " & _
                                    "WHERE idproject=@idproject " & _
                                    "AND subsidiary='1' " & _
                                    "AND debit='1' " & _
                                    "ORDER BY gl4_name"
            myCommand.Parameters.AddWithValue("@idproject", ProjectID)

            myDataTable.Clear()

            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataSetLoanType, "gl4")

            ' The combo is bound only when at least one account matches; otherwise it is left as
            ' it was.
            If myDataSetLoanType.Tables(0).Rows.Count > 0 Then
                ComboBoxLoanType.DataSource = myDataSetLoanType.Tables(0)
                ComboBoxLoanType.DisplayMember = "gl4_name"
                ComboBoxLoanType.ValueMember = "idgl4"
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myDataTable.Dispose()
            myAdapter.Dispose()
            myCommand.Dispose()
        End Try
    End Sub

    Private Sub FillData_Amortization()
        Try

            ' Clearing first keeps Tables(0) as the freshly filled "amort" table, so rows of the
            ' previously shown loan do not remain.
            myDataSetAmortization.Tables.Clear()
            myAdapterAmortization.SelectCommand.Parameters("@idloan").Value = Loan_ID
            myAdapterAmortization.Fill(myDataSetAmortization, "amort")
            myBindingSourceAmortization.DataSource = myDataSetAmortization.Tables(0)
            DataGridViewAmortization.DataSource = myBindingSourceAmortization

            ' Sets column order only. Each named column must be in the query result, or the lookup
            ' throws and the message box shows the error.
            With DataGridViewAmortization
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
    ''' Reloads Loan_ID's co-makers. The grid and the navigator share one binding source, so rows
    ''' added or removed through the navigator land in the table that SaveDataTable later writes
    ''' with myAdapterComaker.
    ''' </summary>
    Private Sub FillData_Comaker()
        Try

            myDataSetComaker.Tables.Clear()
            myAdapterComaker.SelectCommand.Parameters("@idloan").Value = Loan_ID
            myAdapterComaker.Fill(myDataSetComaker, "comaker")

            myBindingSourceComaker.DataSource = myDataSetComaker.Tables(0)
            DataGridViewCoMaker.DataSource = myBindingSourceComaker
            BindingNavigatorComaker.BindingSource = myBindingSourceComaker

            With DataGridViewCoMaker
                .Columns("doc_num").DisplayIndex = 0
                .Columns("client_code").DisplayIndex = 1
                .Columns("account_name").DisplayIndex = 2
                .Columns("gl4_name").DisplayIndex = 3
                .Columns("amount").DisplayIndex = 4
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
    ''' Offers to save pending loan-select edits. Validate and EndEdit push the focused control's
    ''' value and the current row edit into the dataset; without them HasChanges would miss the last
    ''' typed field.
    ''' </summary>
    Private Sub CheckforChanges()
        Try
            Validate()
            myBindingSourceLoanSelect.EndEdit()
            If myDataSetLoanSelect.HasChanges Then
                If MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    myAdapterLoanSelect.Update(myDataSetLoanSelect.Tables(0))
                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End If
            End If

        Catch ex As Exception
            ' Errors are mapped by text: a message containing "Column" becomes the empty-column
            ' notice and one containing "Duplicate" the duplicate notice. Anything else is shown
            ' as is.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Returns True once the loan, co-maker, transaction-detail and PDC tables are written, or had
    ''' nothing to write, and the buttons are back in browse mode. Any exception leaves it False.
    ''' </summary>
    Private Function SaveDataTable() As Boolean
        SaveDataTable = False
        Try
            ' DoEvents lets the wait cursor paint before the blocking database calls.
            Cursor = Cursors.WaitCursor
            Application.DoEvents()

            ' Committing every binding source before HasChanges makes pending grid and text box
            ' edits count as changes.
            Validate()
            myBindingSourceLoan.EndEdit()
            myBindingSourceComaker.EndEdit()
            myBindingSourceTranDet.EndEdit()
            myBindingSourcePDC.EndEdit()

            If myDataSetLoan.HasChanges Or myDataSetComaker.HasChanges Or myDataSetTranDet.HasChanges Or myDataSetPDC.HasChanges Then
                ' The loan row is written first and the other three tables after it, in this
                ' order. Once any one of the four datasets has changes, all four adapters run;
                ' Update on an unchanged table sends nothing.
                myAdapterLoan.Update(myDataSetLoan.Tables(0))
                myAdapterComaker.Update(myDataSetComaker.Tables(0))
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                myAdapterPDC.Update(myDataSetPDC.Tables(0))

                ' The loan table holds one row, so Rows(0) is the loan. If the insert did not
                ' bring back its id, GetLastID supplies it and it is stored in the row.
                If IsDBNull(myDataSetLoan.Tables(0).Rows(0).Item("idloan")) Then
                    Loan_ID = GetLastID()
                    myDataSetLoan.Tables(0).Rows(0).Item("idloan") = Loan_ID
                End If
                ' The loan adapter may bring the new id back into the row itself (ModuleCommands).
                Loan_ID = myDataSetLoan.Tables(0).Rows(0).Item("idloan")

                Format_TextBox()
            End If

            ' Re-enables the buttons AddNewRecord disabled. Restoring the "Close" caption ends add
            ' mode, which AddNewRecord checks before overwriting Loan_ID_BeforeAdd.
            ButtonDelete.Enabled = True
            ButtonStartingNumber.Enabled = True
            ButtonAdd.Enabled = True
            ButtonSearch.Enabled = True

            btnClose.Text = "Close"

            SaveDataTable = True
        Catch ex As Exception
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
            Cursor = Cursors.Default
        End Try
    End Function

    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        Try
            ' Only admins or users with AddRight may save, and a posted loan is never saved; both
            ' cases exit without a message.
            If Not (gbAdminStatus Or AddRight) Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub

            If SaveDataTable() = True Then
                MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Starts a new loan: it needs a starting number and lets the user pick an unused document
    ''' number. It then replaces the loan table with one default row and clears the child tables,
    ''' leaving the form in add mode until SaveDataTable or Cancel.
    ''' </summary>
    Private Sub AddNewRecord()
        Try
            If Not (gbAdminStatus Or AddRight) Then Exit Sub

            Dim iddoc_num As String

            ' The starting number, set by StartingNumber, is where the unused-number search
            ' begins, so no new loan can be made without it.
            If TextBoxStartingNumber.Text = "" Then
                MsgBox("Please enter Starting number.", MsgBoxStyle.Information, Text)
                ButtonStartingNumber.Focus()
                Exit Sub
            End If

            Dim myDocDate As Date
            Dim selected_doc_num As String

            selected_doc_num = Nothing
            iddoc_num = Nothing

            fSelectDocumentUnused.iddoc_type_pass = DocType_ID
            fSelectDocumentUnused.iddoc_num_search_pass = StartingNumber_iddoc_num

            ' IDTran, IDBank, IDBankGL, IDCheck and the bank, check, CV and amortization boxes are
            ' cleared only once a number is picked here, so cancelling leaves the loan shown as it
            ' was.
            If fSelectDocumentUnused.ShowDialog = Windows.Forms.DialogResult.OK Then
                Application.DoEvents()
                iddoc_num = fSelectDocumentUnused.iddoc_num_return
                selected_doc_num = fSelectDocumentUnused.doc_num_return
            Else
                Exit Sub
            End If

            ' The server date, not the workstation clock, seeds date_granted, first_paydate,
            ' maturity and date_created; doc_date makes its own GetServerDate call.
            myDocDate = GetServerDate()

            'clear temporary transaction, bank, bank_gl, and check no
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
            Loan_ID = 0
            ' Clearing before adding keeps exactly one row in the loan table, which SaveDataTable,
            ' SelectClient and ButtonDelete read as Rows(0).
            myDataSetLoan.Tables(0).Clear()
            Dim myRow As DataRow
            ' Links not yet chosen, such as idgl4, idclient and the charge type, stay NULL, and
            ' amounts start at zero. The loan starts as add-on, diminishing and payroll, and as
            ' unposted and unreleased.
            myRow = myDataSetLoan.Tables(0).NewRow
            myRow("idproject") = ProjectID
            myRow("iddoc_num") = iddoc_num
            myRow("doc_num") = selected_doc_num
            myRow("doc_date") = GetServerDate()
            myRow("idgl4") = DBNull.Value
            myRow("idclient") = DBNull.Value
            myRow("idusers") = gsUserID
            myRow("idloan_charges_type") = DBNull.Value
            myRow("loan_amount") = 0
            myRow("interest_rate") = 0
            myRow("service_rate") = 0
            myRow("amortization") = 0
            myRow("numberpayment") = 0
            myRow("idmodepayment") = 4
            myRow("principal") = 0
            myRow("interest") = 0
            myRow("service_fee") = 0
            myRow("service_amortize") = False
            myRow("terms") = 0
            myRow("date_granted") = myDocDate
            myRow("first_paydate") = myDocDate
            myRow("maturity") = myDocDate
            myRow("notes") = DBNull.Value
            myRow("released") = False
            myRow("restructured") = False
            myRow("litigation") = False
            myRow("closed") = False
            myRow("diminishing") = True
            myRow("addon") = True
            myRow("deducted") = False
            myRow("posted") = False
            myRow("cancelled") = False
            myRow("date_created") = myDocDate
            myRow("loan_status") = DBNull.Value
            myRow("loan_balance") = 0
            myRow("interest_forward") = 0
            myRow("declining") = False
            myRow("payroll") = True
            myRow("service_add_on") = False
            myRow("service_amount") = 0


            ' The document number is marked used right after this, before the loan is saved;
            ' ButtonDelete releases it again with DocumentUnUsed.
            myDataSetLoan.Tables(0).Rows.Add(myRow)

            'update document_used = 1
            DocumentUsed(iddoc_num)

            TabControlLoanApplication.SelectedTab = TabPageLoanApplication

            Format_TextBox()
            ' These Tables(0) lookups need the amortization, co-maker and transaction-detail
            ' tables to exist already, as the FillData calls leave them. Otherwise the exception
            ' is shown and the rest of the setup is skipped.
            myDataSetAmortization.Tables(0).Rows.Clear()
            myDataSetComaker.Tables(0).Rows.Clear()
            myDataSetTranDet.Tables(0).Clear()

            ButtonSelectClient.Enabled = True
            BindingNavigatorComaker.Enabled = True
            ButtonSave.Enabled = True
            ' In add mode only selecting a client, editing co-makers and saving stay open;
            ' SaveDataTable re-enables the rest.
            ButtonDelete.Enabled = False
            ButtonSearch.Enabled = False
            ButtonStartingNumber.Enabled = False
            ButtonAdd.Enabled = False

            ' The document date can be changed only when gbInitial_Mode is set.
            If Not gbInitial_Mode Then
                DateTimePickerDocDate.Enabled = False
            Else
                DateTimePickerDocDate.Enabled = True
            End If

            ' The "Cancel" caption marks add mode; AddNewRecord reads it so a second Add does not
            ' overwrite the loan kept in Loan_ID_BeforeAdd.
            btnClose.Text = "Cancel"

            ButtonSelectClient.Focus()

            RefreshTotals_Amortization()
            RefreshTotals()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub ButtonAdd_Click(sender As System.Object, e As System.EventArgs) Handles ButtonAdd.Click
        AddNewRecord()
    End Sub

    ''' <summary>
    ''' Admins only, and never for a posted loan.
    ''' </summary>
    Private Sub ButtonDelete_Click(sender As System.Object, e As System.EventArgs) Handles ButtonDelete.Click
        Try
            If Not gbAdminStatus Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub

            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, Text) = MsgBoxResult.Yes Then

                ' Read before RemoveCurrent, because once the row is deleted its current values
                ' can no longer be read.
                Dim iddoc_num As String = myDataSetLoan.Tables(0).Rows(0).Item("iddoc_num")

                ' RemoveCurrent marks the single loan row deleted and Update sends the delete.
                ' Loan_ID 0 and the disabled buttons then leave no loan to edit or save.
                myBindingSourceLoan.RemoveCurrent()
                myBindingSourceLoan.EndEdit()
                myAdapterLoan.Update(myDataSetLoan.Tables(0))
                Loan_ID = 0
                ButtonDelete.Enabled = False
                ButtonSave.Enabled = False
                ButtonSelectClient.Enabled = False

                ' Releases the document number that AddNewRecord marked used, after the delete has
                ' reached the database.
                DocumentUnUsed(iddoc_num)

                MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        End Try
    End Sub


    Private Sub ButtonStartingNumber_Click(sender As System.Object, e As System.EventArgs) Handles ButtonStartingNumber.Click
        StartingNumber()
    End Sub

    ''' <summary>
    ''' Opens the starting-number picker for this document type. On OK, both the shown number and
    ''' its id are kept, and AddNewRecord starts its unused-number search from that id.
    ''' </summary>
    Private Sub StartingNumber()
        Try
            If Not (gbAdminStatus Or AddRight) Then Exit Sub

            fSelectStartingNumber.iddoc_type_pass = DocType_ID
            If fSelectStartingNumber.ShowDialog = Windows.Forms.DialogResult.OK Then
                Application.DoEvents()
                TextBoxStartingNumber.Text = fSelectStartingNumber.doc_num_return
                StartingNumber_iddoc_num = fSelectStartingNumber.iddoc_num_return
            End If
            ButtonAdd.Focus()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the picked client's code, name and id into the single loan row and into Client_ID. It
    ''' needs that row to exist, so it only works once a loan is added or loaded.
    ''' </summary>
    Private Sub SelectClient()
        Try
            If Not (gbAdminStatus Or AddRight) Then Exit Sub

            If fSelectClient.ShowDialog = Windows.Forms.DialogResult.OK Then
                Application.DoEvents()

                myDataSetLoan.Tables(0).Rows(0).Item("client_code") = fSelectClient.client_code_return
                myDataSetLoan.Tables(0).Rows(0).Item("account_name") = fSelectClient.client_name_return
                myDataSetLoan.Tables(0).Rows(0).Item("idclient") = fSelectClient.Idclient_return

                Client_ID = fSelectClient.Idclient_return

                TextBoxLoanAmount.Focus()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonSelectClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelectClient.Click
        SelectClient()
    End Sub

    Private Sub TextBoxLoanAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxLoanAmount.KeyPress
        Try
            ' Lets through digits, backspace (8) and '.' (46); setting KeyChar to Chr(0) swallows
            ' any other key.
            If Not Char.IsNumber(e.KeyChar) And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then e.KeyChar = Chr(0)
            If Asc(e.KeyChar) = 46 Then
                ' A second '.' is dropped, and the cents after the first one are selected, so the
                ' next digit typed replaces them. A first '.' is inserted where it is typed.
                If InStr(TextBoxLoanAmount.Text, ".", CompareMethod.Text) <> 0 Then e.KeyChar = Chr(0)
                ' On "1500.25", InStr gives 5, the 1-based dot position. As a 0-based
                ' SelectionStart that lands just after the dot, and the length 7 - 5 = 2 selects
                ' "25".
                If InStr(TextBoxLoanAmount.Text, ".", CompareMethod.Text) <> 0 AndAlso TextBoxLoanAmount.Text.Length > 2 Then
                    TextBoxLoanAmount.SelectionStart = InStr(TextBoxLoanAmount.Text, ".", CompareMethod.Text)
                    TextBoxLoanAmount.SelectionLength = TextBoxLoanAmount.Text.Length - TextBoxLoanAmount.SelectionStart
                End If
            End If

            ' x and t describe the text and caret before this key is applied. With "1500.25" and
            ' the caret at 2, t=2 < x=5, so decimal_point is False; at the end, t=7 gives True.
            ' With no dot x is 0, so decimal_point is True.
            Dim x, t As Integer
            x = InStr(TextBoxLoanAmount.Text, ".", CompareMethod.Text)
            t = TextBoxLoanAmount.SelectionStart()

            If t < x Then
                decimal_point = False
            Else
                decimal_point = True
            End If

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        End Try
    End Sub


End Class
