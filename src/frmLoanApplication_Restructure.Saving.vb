' Loads the lookup lists and grids of a loan application form from MySQL, fills in charge
' defaults, and adds, saves or deletes the loan record. Loan types fill one combo box. Choosing a
' loan type's idgl4 loads its charge types, and the first charge type's rates, terms and service
' fee go into the form's fields. Adding a loan first needs a starting number and then an unused
' document number. It then replaces the single loan row with defaults and puts the form in add
' mode, marked by btnClose showing "Cancel". Saving pushes four datasets through their adapters
' and reads the new idloan back into Loan_ID, which the amortization and co-maker loads use as
' their query parameter.
Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplication_Restructure
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebinds ComboBoxChargesType1 to the charge types of one loan type. loaded_data is held False
    ''' while the box is rebound and is set back to True in Finally, so it is True again even when
    ''' the query fails.
    ''' </summary>
    Private Sub FillData_LoanCharges(ByVal idgl4 As String)
        Dim MyDataTable As New DataTable
        Dim MyAdapter As New MySqlDataAdapter
        Dim MyCommand As New MySqlCommand

        Try
            With MyCommand
                .Connection = myConn
                .CommandText = "SELECT idloan_charges_type, loan_charges_type FROM loan_charges_type WHERE " _
                & "idgl4=@idgl4"
                .Parameters.AddWithValue("@idgl4", idgl4)
            End With

            ' Fill merges into an existing table of the same name, so without this clear the
            ' charge types of the previously chosen loan type would stay in the list.
            myDataSetLoanCharges.Tables.Clear()
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(myDataSetLoanCharges, "loan_charges")

            loaded_data = False

            ' With rows, binding selects the first one and its id drives Enter_InterestRate. With
            ' no rows, the box is still bound to the empty table so the old list disappears, and
            ' the rate fields keep whatever they showed before.
            If myDataSetLoanCharges.Tables(0).Rows.Count > 0 Then
                ComboBoxChargesType1.DataSource = myDataSetLoanCharges.Tables(0)
                ComboBoxChargesType1.DisplayMember = "loan_charges_type"
                ComboBoxChargesType1.ValueMember = "idloan_charges_type"
                Enter_InterestRate(ComboBoxChargesType1.SelectedValue)
            Else
                ComboBoxChargesType1.Text = ""
                ComboBoxChargesType1.DataSource = myDataSetLoanCharges.Tables(0)
                ComboBoxChargesType1.DisplayMember = "loan_charges_type"
                ComboBoxChargesType1.ValueMember = "idloan_charges_type"
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            MyDataTable.Dispose()
            MyAdapter.Dispose()
            MyCommand.Dispose()

            loaded_data = True
        End Try

    End Sub
    ''' <summary>
    ''' Reads one loan_charges_type row and copies its rates, terms, service fee and add-on flags
    ''' into the form. If the id matches no row, nothing on the form changes. Only interest_rate,
    ''' terms, service_rate and service_amount fall back to 0 when null; the other columns are read
    ''' directly.
    ''' </summary>
    Private Sub Enter_InterestRate(ByVal idloan_charges_type As String)
        Dim MyDataTable As New DataTable
        Dim MyAdapter As New MySqlDataAdapter
        Dim MyCommand As New MySqlCommand

        Try
            With MyCommand
                .Connection = myConn
                .CommandText = "SELECT interest_rate, interest_type, terms, terms_type, service_rate, interest_add_on, " _
                & "service_add_on, service_amount " _
                & "FROM loan_charges_type " _
                & "WHERE idloan_charges_type=@idloan_charges_type "
                .Parameters.AddWithValue("@idloan_charges_type", idloan_charges_type)
            End With

            MyDataTable.Clear()
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyDataTable)

            With MyDataTable
                If MyDataTable.Rows.Count > 0 Then
                    Dim interest_rate As Decimal = 0
                    Dim terms As Decimal = 0
                    Dim service_rate As Decimal = 0
                    Dim interest_add_on As Boolean = False
                    Dim service_add_on As Boolean = False
                    Dim service_amount As Decimal = 0

                    If Not IsDBNull(.Rows(0).Item("interest_rate")) Then interest_rate = .Rows(0).Item("interest_rate")
                    ' interest_type and terms_type are not declared here, so they are form-level
                    ' fields and keep these values for other methods.
                    interest_type = .Rows(0).Item("interest_type")
                    If Not IsDBNull(.Rows(0).Item("terms")) Then terms = .Rows(0).Item("terms")
                    terms_type = .Rows(0).Item("terms_type")
                    If Not IsDBNull(.Rows(0).Item("service_rate")) Then service_rate = .Rows(0).Item("service_rate")
                    interest_add_on = .Rows(0).Item("interest_add_on")
                    service_add_on = .Rows(0).Item("service_add_on")
                    If Not IsDBNull(.Rows(0).Item("service_amount")) Then service_amount = .Rows(0).Item("service_amount")

                    TextBoxInterestRate.Text = interest_rate
                    LabelInterestType.Text = "Interest Rate / " & interest_type & " %"
                    TextBoxTerms.Text = terms
                    LabelTerms.Text = "Terms / " & terms_type
                    TextBoxServiceFeeRate.Text = service_rate

                    'service amount
                    TextBoxServiceFeeFixAmt.Text = FormatNumber(service_amount, 2)

                    If interest_add_on = True Then
                        RadioButtonAddOn1.Checked = interest_add_on
                    Else
                        RadioButtonDeductedInAdvance1.Checked = True
                    End If

                    If service_add_on = True Then
                        CheckBoxServiceFeeAddOn.Checked = service_add_on
                    Else
                        CheckBoxServiceFeeAddOn.Checked = False
                    End If

                    ' Only an exact "DAY" terms type forces the first payment mode; any other
                    ' terms type leaves the current mode selected.
                    If terms_type = "DAY" Then
                        ComboBoxModePayment.SelectedIndex = 0
                    End If

                    ' Runs last so it works from the terms and payment mode that were just set.
                    Calculate_NumberPayment()
                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            MyDataTable.Dispose()
            MyAdapter.Dispose()
            MyCommand.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Lists the current project's gl4 accounts that are flagged both subsidiary and debit. Each
    ''' shows short_name when present, otherwise gl4_name.
    ''' </summary>
    Private Sub FillData_LoanType()

        Dim MyDataTable As New DataTable
        Dim MyAdapter As New MySqlDataAdapter
        Dim MyCommand As New MySqlCommand

        Try
            With MyCommand
                .Connection = myConn
                ' MySQL resolves the ORDER BY name to the select alias, so the list is sorted by
                ' the name actually displayed.
                .CommandText = "SELECT idgl4, if(isnull(short_name),gl4_name,short_name) as gl4_name FROM gl4 " _
                & "WHERE idproject=@idproject " _
                & "AND subsidiary='1' " _
                & "AND debit='1' " _
                & "ORDER BY gl4_name"
                .Parameters.AddWithValue("@idproject", ProjectID)

            End With

            MyDataTable.Clear()
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(myDataSetLoanType, "gl4")

            If myDataSetLoanType.Tables(0).Rows.Count > 0 Then
                ComboBoxLoanType.DataSource = myDataSetLoanType.Tables(0)
                ComboBoxLoanType.DisplayMember = "gl4_name"
                ComboBoxLoanType.ValueMember = "idgl4"
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            MyDataTable.Dispose()
            MyAdapter.Dispose()
            MyCommand.Dispose()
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
    ''' Reloads the co-makers of Loan_ID. The grid and BindingNavigatorComaker share one binding
    ''' source, so rows added or removed through the navigator land in myDataSetComaker and are
    ''' saved by SaveDataTable. The id columns are placed after the readable ones.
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

    Private Sub CheckforChanges()
        'Check for changes in the recordset
        'Asks the user whether to save the changes before moving to the next record.
        Dim ds As Integer

        Try
            ' Validate and EndEdit push a pending cell edit into the dataset; without them
            ' HasChanges would miss the value still being typed.
            Validate()
            myBindingSourceLoanSelect.EndEdit()

            If myDataSetLoanSelect.HasChanges Then
                ds = MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, Me.Text)
                ' Answering No leaves the changes in the dataset; they are not rejected.
                If ds = MsgBoxResult.Yes Then
                    'save the changes
                    myAdapterLoanSelect.Update(myDataSetLoanSelect.Tables(0))
                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End If
            End If
        Catch ex As Exception
            ' Like with leading and trailing wildcards matches any message containing the word, so
            ' every database error mentioning a column is reported as an empty column.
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
    ''' Returns True when the save succeeds or when there was nothing to save, and False after any
    ''' error, which it reports itself. All four adapters run whenever any one dataset has changes;
    ''' an adapter whose table is unchanged sends nothing. The loan goes first and PDC last. If a
    ''' later adapter fails, the earlier ones have already written, and the buttons stay in add
    ''' mode.
    ''' </summary>
    Private Function SaveDataTable() As Boolean
        SaveDataTable = False
        Try
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()


            Validate()
            myBindingSourceLoan.EndEdit()
            myBindingSourceComaker.EndEdit()
            myBindingSourceTranDet.EndEdit()

            myBindingSourcePDC.EndEdit()


            'Check if there are changes.
            If myDataSetLoan.HasChanges = False And _
             myDataSetComaker.HasChanges = False And _
              myDataSetTranDet.HasChanges = False And _
            myDataSetPDC.HasChanges = False Then
                'No changes.
            Else
                myAdapterLoan.Update(myDataSetLoan.Tables(0))
                myAdapterComaker.Update(myDataSetComaker.Tables(0))
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                myAdapterPDC.Update(myDataSetPDC.Tables(0))

                'ref auto increment primary key
                If IsDBNull(myDataSetLoan.Tables(0).Rows(0).Item("idloan")) Then
                    Loan_ID = GetLastID()
                    'ref foreign key
                    myDataSetLoan.Tables(0).Rows(0).Item("idloan") = Loan_ID
                End If
                ' The loan adapter may bring the new id back into the row itself (ModuleCommands).
                Loan_ID = myDataSetLoan.Tables(0).Rows(0).Item("idloan")

                Format_TextBox()
            End If

            ' Undoes the add-mode button state set by AddNewRecord. btnClose returning to "Close"
            ' ends add mode, which AddNewRecord checks before keeping Loan_ID_BeforeAdd.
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
            Me.Cursor = Cursors.Default

        End Try
    End Function
    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        Try

            ' Needs admin status or AddRight, and posted loans are never saved; both checks leave
            ' silently. Error messages come from SaveDataTable, so only success is announced here.
            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If

            If CheckBoxPosted.Checked Then
                Exit Sub
            End If
            If SaveDataTable() = True Then
                MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Steps run in order: check rights, require a starting number, pick an unused document
    ''' beginning at that number, and only then touch the form. Cancelling the document picker
    ''' leaves everything as it was.
    ''' </summary>
    Private Sub AddNewRecord()
        Dim doc_date As Date
        Dim doc_num As String
        Dim iddoc_num As String

        Try
            'Checks if the user is an administrator. If not exit sub
            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If

            'check StartingNumber is SET
            If TextBoxStartingNumber.Text = "" Then
                MsgBox("Please enter Starting number.", MsgBoxStyle.Information, Me.Text)
                ButtonStartingNumber.Focus()
                Exit Sub
            End If

            'getting the document number
            fSelectDocumentUnused.iddoc_type_pass = DocType_ID
            fSelectDocumentUnused.iddoc_num_search_pass = StartingNumber_iddoc_num

            doc_num = Nothing
            iddoc_num = Nothing

            If fSelectDocumentUnused.ShowDialog = Windows.Forms.DialogResult.OK Then
                Application.DoEvents()
                iddoc_num = fSelectDocumentUnused.iddoc_num_return
                doc_num = fSelectDocumentUnused.doc_num_return
            Else
                Exit Sub
            End If

            ' Dates come from the server clock, not the workstation. One value is shared by
            ' date_granted, first_paydate, maturity and date_created.
            doc_date = GetServerDate()

            'lookups/foreign key
            IDTran = 0
            IDBank = 0 'idclient FETCH
            IDBankGL = 0 'idgl4 FETCH

            IDCheck = 0

            'text box
            TextBoxBank.Text = ""
            TextBoxCheckNumber.Text = ""
            TextBoxCVDocNum.Text = ""
            TextBoxCurrentAmortization.Text = ""
            ' The new loan has no id until it is saved; Cancel shows the loan kept here again.
            If btnClose.Text <> "Cancel" Then Loan_ID_BeforeAdd = Loan_ID
            Loan_ID = 0
            ' Clearing first keeps the new row as the table's only row, which every Rows(0)
            ' reference in this class relies on.
            myDataSetLoan.Tables(0).Clear()

            Dim myRow As DataRow = myDataSetLoan.Tables(0).NewRow
            myRow("idproject") = ProjectID
            myRow("iddoc_num") = iddoc_num
            myRow("doc_num") = doc_num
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
            'Monthly
            myRow("principal") = 0
            myRow("interest") = 0
            myRow("service_fee") = 0
            myRow("service_amortize") = False
            myRow("terms") = 0

            myRow("date_granted") = doc_date
            myRow("first_paydate") = doc_date
            myRow("maturity") = doc_date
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

            myRow("date_created") = doc_date
            myRow("loan_status") = DBNull.Value

            myRow("loan_balance") = 0
            myRow("interest_forward") = 0
            myRow("declining") = False

            'payroll
            myRow("payroll") = True

            'service_add_on
            myRow("service_add_on") = False

            'service_amount
            myRow("service_amount") = 0

            myDataSetLoan.Tables(0).Rows.Add(myRow)

            'use document
            DocumentUsed(iddoc_num)

            'select the first tab
            TabControlLoanApplication.SelectedTab = TabPageLoanApplication
            Format_TextBox()

            'clear the datatable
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

            ' "Cancel" marks add mode until SaveDataTable sets the text back.
            btnClose.Text = "Cancel"

            ButtonSelectClient.Focus()

            'refresh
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
    ''' Deleting needs admin status, and AddRight alone is not enough; posted loans cannot be
    ''' deleted.
    ''' </summary>
    Private Sub ButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDelete.Click
        Try
            If gbAdminStatus = False Then
                Exit Sub
            End If
            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If

            ' delete the record
            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.YesNo + _
             MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then

                Dim doc_num_remove As String
                ' Read before RemoveCurrent, because a deleted DataRow's current values can no
                ' longer be read.
                doc_num_remove = myDataSetLoan.Tables(0).Rows(0).Item("iddoc_num")

                myBindingSourceLoan.RemoveCurrent()
                myBindingSourceLoan.EndEdit()
                myAdapterLoan.Update(myDataSetLoan.Tables(0))

                Loan_ID = 0
                ButtonDelete.Enabled = False

                ButtonSave.Enabled = False
                ButtonSelectClient.Enabled = False

                ' Released only after the database delete succeeded; a failing Update jumps to the
                ' Catch block and the number stays used.
                DocumentUnUsed(doc_num_remove)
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
    ''' Stores the chosen starting document both as text, which AddNewRecord checks for emptiness,
    ''' and as StartingNumber_iddoc_num, which AddNewRecord passes to the document picker.
    ''' Cancelling keeps the previous starting number, and focus moves to ButtonAdd in either case.
    ''' </summary>
    Private Sub StartingNumber()
        'get the starting iddoc_num
        Try
            'Checks if the user is an administrator. If not exit sub
            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If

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
    ''' Writes the chosen client's code, name and id into the single loan row. With an empty loan
    ''' table this throws, and the message is shown.
    ''' </summary>
    Private Sub SelectClient()
        Try
            'Checks if the user is an administrator. If not exit sub
            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If

            If fSelectClient.ShowDialog = Windows.Forms.DialogResult.OK Then
                'refresh the dataform
                Application.DoEvents()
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
    ''' Filters keys before they reach the text box, so TextBoxLoanAmount.Text is the text before
    ''' this keystroke. Setting KeyChar to ChrW(0) discards the key. Allowed keys are digits,
    ''' backspace (8) and one decimal point (46).
    ''' </summary>
    Private Sub TextBoxLoanAmount_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxLoanAmount.KeyPress


        Dim pointPos As Integer
        Dim cursorPos As Integer

        Try

            '#8 only digit, backspace and "." 46
            If Not Char.IsNumber(e.KeyChar) And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then
                e.KeyChar = ChrW(0)
            End If

            'allow only one point '.'
            If Asc(e.KeyChar) = 46 Then
                If InStr(TextBoxLoanAmount.Text, ".", CompareMethod.Text) <> 0 Then
                    e.KeyChar = ChrW(0)
                End If
                ' Example: for "1500.00", typing '.' is suppressed and "00" is selected, so the
                ' next digits overwrite the cents. Text without a point keeps its digits.
                If InStr(TextBoxLoanAmount.Text, ".", CompareMethod.Text) <> 0 And TextBoxLoanAmount.Text.Length > 2 Then
                    ' InStr is 1-based while SelectionStart is 0-based, so the point's InStr
                    ' position puts the caret just after the point. For "1500.00" that is 5, with
                    ' length 7 - 5 = 2.
                    TextBoxLoanAmount.SelectionStart = InStr(TextBoxLoanAmount.Text, ".", CompareMethod.Text)
                    TextBoxLoanAmount.SelectionLength = TextBoxLoanAmount.Text.Length - TextBoxLoanAmount.SelectionStart
                End If
            End If

            'if cursor behind point '.'
            pointPos = InStr(TextBoxLoanAmount.Text, ".", CompareMethod.Text)
            cursorPos = TextBoxLoanAmount.SelectionStart()

            ' Example: "1500.00" gives pointPos 5. A caret at 4, before the point, sets
            ' decimal_point False, and a caret at 5 or later sets it True. Text without a point
            ' gives pointPos 0, so decimal_point becomes True.
            If cursorPos < pointPos Then
                decimal_point = False
            Else
                decimal_point = True
            End If

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub
End Class
