' Loads, creates, saves and deletes a loan application through MySQL data adapters and the form's
' bound datasets. Enter_InterestRate copies one charges-type row into the rate, terms and fee
' controls and then recomputes the payment count. The FillData routines fill the loan-type list
' and the amortization and co-maker grids, the grids keyed by Loan_ID. AddNewRecord needs a
' starting number from StartingNumber, reserves a document, and replaces the single loan row with
' defaults; SaveDataTable then writes the loan, co-maker, transaction-detail, post-dated-check and
' amortization tables and reads back the loan id. Most routines share Loan_ID and the form's
' datasets and report errors in a message box.
Imports MySql.Data.MySqlClient
Partial Public Class frmLoanApplicationWithShare
    Inherits System.Windows.Forms.Form

#Region "Sub and Fuctions"

#Region "Data Binding"
    ''' <summary>
    ''' Columns that may be null (interest_rate, terms, service_rate, service_amount) fall back to
    ''' 0. interest_type, terms_type and both add-on flags are read directly, so a null there raises
    ''' a cast error that ends in the catch's message box. If no row matches, no control changes.
    ''' interest_type and terms_type are form-level fields and keep the values set here after the
    ''' call.
    ''' </summary>
    Private Sub Enter_InterestRate(ByVal idloan_charges_type As String)
        Dim dt As New DataTable
        Dim mySQLDA As New MySqlDataAdapter
        Dim mySQLCMD As New MySqlCommand

        Try
            mySQLCMD.Connection = myConn
            mySQLCMD.CommandText = "SELECT interest_rate, interest_type, terms, terms_type, service_rate, interest_add_on, " _
                                   & "service_add_on, service_amount FROM loan_charges_type WHERE idloan_charges_type=@idloan_charges_type "
            ' The id is passed as a parameter, so its text never becomes part of the SQL string.
            mySQLCMD.Parameters.AddWithValue("@idloan_charges_type", idloan_charges_type)
            dt.Clear()
            mySQLDA.SelectCommand = mySQLCMD
            mySQLDA.Fill(dt)
            With dt
                If dt.Rows.Count > 0 Then
                    Dim interest_rate As Decimal = 0
                    Dim terms As Decimal = 0
                    Dim service_rate As Decimal = 0
                    Dim interest_add_on As Boolean = False
                    Dim service_add_on As Boolean = False
                    Dim amount As Decimal = 0

                    If IsDBNull(.Rows(0)("interest_rate")) = False Then
                        interest_rate = .Rows(0)("interest_rate")
                    End If
                    interest_type = .Rows(0)("interest_type")
                    If IsDBNull(.Rows(0)("terms")) = False Then
                        terms = .Rows(0)("terms")
                    End If
                    terms_type = .Rows(0)("terms_type")
                    If IsDBNull(.Rows(0)("service_rate")) = False Then
                        service_rate = .Rows(0)("service_rate")
                    End If
                    interest_add_on = .Rows(0)("interest_add_on")
                    service_add_on = .Rows(0)("service_add_on")
                    If IsDBNull(.Rows(0)("service_amount")) = False Then
                        amount = .Rows(0)("service_amount")
                    End If

                    ' The decimals reach the text boxes by implicit string conversion. Only the
                    ' fixed service amount is formatted, with two decimals and digit grouping, so
                    ' 1500 shows as "1,500.00".
                    TextBoxInterestRate.Text = interest_rate
                    LabelInterestType.Text = "Interest Rate / " & interest_type & " %"
                    TextBoxTerms.Text = terms
                    LabelTerms.Text = "Terms / " & terms_type
                    TextBoxServiceFeeRate.Text = service_rate
                    TextBoxServiceFeeFixAmt.Text = FormatNumber(amount, 2, TriState.True, TriState.True, TriState.UseDefault)

                    ' A True add-on flag checks RadioButtonAddOn1; otherwise
                    ' RadioButtonDeductedInAdvance1 is checked, so a matching row always sets one
                    ' of the two.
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

                    ' Only a "DAY" terms type forces the first payment mode. Other terms types
                    ' keep the mode the user already chose.
                    If terms_type = "DAY" Then
                        ComboBoxModePayment.SelectedIndex = 0
                    End If

                    ' This call runs last so the payment count uses the terms and mode just
                    ' written.
                    Calculate_NumberPayment()
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dt.Dispose()
            mySQLDA.Dispose()
            mySQLCMD.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Lists the project's GL accounts where subsidiary is 1, account is 0 and debit is 1. Each
    ''' shows short_name if set, or gl4_name if not, sorted by that display name. The combo box is
    ''' bound only when rows come back.
    ''' </summary>
    Private Sub FillData_LoanType()
        Dim dt As New DataTable
        Dim mySQLDA As New MySqlDataAdapter
        Dim mySQLCMD As New MySqlCommand

        Try
            mySQLCMD.Connection = myConn
            mySQLCMD.CommandText = "SELECT idgl4, if(isnull(short_name),gl4_name,short_name) as gl4_name FROM gl4 " _
                                 & "WHERE idproject=@idproject AND subsidiary='1' AND account='0' AND debit='1' " _
                                 & "ORDER BY gl4_name"
            mySQLCMD.Parameters.AddWithValue("@idproject", ProjectID)
            dt.Clear()
            mySQLDA.SelectCommand = mySQLCMD
            ' Rows go into myDataSetLoanType's "gl4" table, not the local table, and the binding
            ' below reads that dataset's first table.
            mySQLDA.Fill(myDataSetLoanType, "gl4")
            If myDataSetLoanType.Tables(0).Rows.Count > 0 Then
                ComboBoxLoanType.DataSource = myDataSetLoanType.Tables(0)
                ComboBoxLoanType.DisplayMember = "gl4_name"
                ComboBoxLoanType.ValueMember = "idgl4"
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dt.Dispose()
            mySQLDA.Dispose()
            mySQLCMD.Dispose()
        End Try
    End Sub

    Private Sub FillData_Amortization()
        Try
            myDataSetAmortization.Tables.Clear()
            myAdapterAmortization.SelectCommand.Parameters("@idloan").Value = Loan_ID
            myAdapterAmortization.Fill(myDataSetAmortization, "amort")
            myBindingSourceAmortization.DataSource = myDataSetAmortization.Tables(0)
            DataGridViewAmortization.DataSource = myBindingSourceAmortization
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same reload pattern as FillData_Amortization and also attaches the navigator, so
    ''' adding or deleting co-maker rows edits this table.
    ''' </summary>
    Private Sub FillData_Comaker()
        Try
            myDataSetComaker.Tables.Clear()
            myAdapterComaker.SelectCommand.Parameters("@idloan").Value = Loan_ID
            myAdapterComaker.Fill(myDataSetComaker, "comaker")
            myBindingSourceComaker.DataSource = myDataSetComaker.Tables(0)
            DataGridViewCoMaker.DataSource = myBindingSourceComaker
            BindingNavigatorComaker.BindingSource = myBindingSourceComaker

            ' Sets the visible column order. Each named column must exist in the select result, or
            ' the lookup throws and the rest of the ordering is skipped.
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

#End Region

#Region "Save"
    ''' <summary>
    ''' Validate commits the edit in the focused control, and EndEdit pushes the current row into
    ''' its table, so HasChanges sees both. Only myDataSetLoanSelect is written, and only after the
    ''' user answers Yes.
    ''' </summary>
    Private Sub CheckforChanges()
        Try
            Validate()

            myBindingSourceLoanSelect.EndEdit()

            If myDataSetLoanSelect.HasChanges Then
                If MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, Me.Text) = MsgBoxResult.Yes Then
                    'save here
                    myAdapterLoanSelect.Update(myDataSetLoanSelect.Tables(0))

                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End If
            End If
        Catch ex As Exception
            ' Like with * wildcards matches these words anywhere in the provider's message,
            ' turning common insert failures into short prompts.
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
    ''' Returns True only if every step runs without an exception. Any error leaves the initial
    ''' False, and the caller then shows no success message.
    ''' </summary>
    Private Function SaveDataTable() As Boolean
        SaveDataTable = False

        Try
            Cursor = Cursors.WaitCursor
            ' DoEvents lets the wait cursor appear before the adapters block the UI thread.
            Application.DoEvents()

            Me.Validate()

            ' Each binding source ends its edit first. Otherwise a row still being edited would
            ' not count in HasChanges and would not be sent.
            myBindingSourceLoan.EndEdit()
            myBindingSourceComaker.EndEdit()
            myBindingSourceTranDet.EndEdit()
            myBindingSourcePDC.EndEdit()

            myBindingSourceAmortization.EndEdit()

            ' If any of the five datasets changed, all five adapters run; an unchanged table has
            ' nothing to send. The loan table goes first, ahead of the child tables.
            If myDataSetLoan.HasChanges Or myDataSetComaker.HasChanges Or myDataSetTranDet.HasChanges _
            Or myDataSetAmortization.HasChanges Or myDataSetPDC.HasChanges Then
                myAdapterLoan.Update(myDataSetLoan.Tables(0))
                myAdapterComaker.Update(myDataSetComaker.Tables(0))
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                myAdapterPDC.Update(myDataSetPDC.Tables(0))
                myAdapterAmortization.Update(myDataSetAmortization.Tables(0))

                'Update ID for new records only
                If IsDBNull(myDataSetLoan.Tables(0).Rows(0)("idloan")) = True Then
                    ' A new row still has a null idloan after its insert, so the id comes from
                    ' GetLastID and is stored both in Loan_ID and in the row.
                    Loan_ID = GetLastID()
                    myDataSetLoan.Tables(0).Rows(0)("idloan") = Loan_ID
                End If
                ' The loan adapter may bring the new id back into the row itself (ModuleCommands).
                Loan_ID = myDataSetLoan.Tables(0).Rows(0)("idloan")

                ' Controls are reformatted only after the row and its id are final.
                Format_TextBox()
            End If

            ' These buttons are re-enabled and Close is restored even when nothing changed. This
            ' ends the add mode that AddNewRecord set up.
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
            ' The cursor is restored on both the success and the failure paths.
            Cursor = Cursors.Default
        End Try
    End Function

#End Region

#End Region

#Region "Commands"

#Region "Save"
    ''' <summary>
    ''' A non-admin user without AddRight, or a posted loan, leaves the click with no message. The
    ''' success message is shown here because SaveDataTable reports only its own errors.
    ''' </summary>
    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        Dim mystring As String

        Try
            If gbAdminStatus = False Then
                If AddRight = False Then
                    Exit Sub
                End If
            End If

            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If

            If SaveDataTable() = True Then
                mystring = "Save successful."
                MsgBox(mystring, MsgBoxStyle.Information, Me.Text)
                ButtonCalculateAmort2.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#Region "ADD NEW"
    ''' <summary>
    ''' Needs a starting number chosen first through StartingNumber, which fills
    ''' TextBoxStartingNumber and StartingNumber_iddoc_num. Without one, the user is sent to that
    ''' button.
    ''' </summary>
    Private Sub AddNewRecord()
        Try
            If gbAdminStatus = False Then
                If AddRight = False Then
                    Exit Sub
                End If
            End If

            If TextBoxStartingNumber.Text = "" Then
                MsgBox("Please enter Starting number.", MsgBoxStyle.Information, Me.Text)
                ButtonStartingNumber.Focus()
                Exit Sub
            End If

            Dim iddoc_num As String = Nothing
            Dim doc_num As String = Nothing

            'Get starting number
            fSelectDocumentUnused.iddoc_type_pass = DocType_ID
            fSelectDocumentUnused.iddoc_num_search_pass = StartingNumber_iddoc_num
            ' The user picks an unused document at or after the starting number. Cancelling exits
            ' before any id, control or table is changed.
            If fSelectDocumentUnused.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Application.DoEvents()
                iddoc_num = fSelectDocumentUnused.iddoc_num_return
                doc_num = fSelectDocumentUnused.doc_num_return
            Else
                Exit Sub
            End If

            ' Date fields use the server date, so every workstation stamps the same day.
            Dim ds As Date = GetServerDate()

            'Clear ID's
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
            ' The loan table holds exactly one row. It is emptied and refilled with a defaults
            ' row, because SaveDataTable, SelectClient and ButtonDelete_Click all address Rows(0).
            myDataSetLoan.Tables(0).Clear()
            Dim newRow As DataRow = myDataSetLoan.Tables(0).NewRow()
            newRow("idproject") = ProjectID
            newRow("iddoc_num") = iddoc_num
            newRow("doc_num") = doc_num
            newRow("doc_date") = GetServerDate()
            ' Client, GL account and charges type start as null and are set later, for example by
            ' SelectClient. The flags and zero amounts give a saveable starting state.
            newRow("idgl4") = DBNull.Value
            newRow("idclient") = DBNull.Value
            newRow("idusers") = gsUserID
            newRow("idloan_charges_type") = DBNull.Value
            newRow("loan_amount") = 0
            newRow("interest_rate") = 0
            newRow("service_rate") = 0
            newRow("amortization") = 0
            newRow("numberpayment") = 0
            newRow("idmodepayment") = 3
            newRow("principal") = 0
            newRow("interest") = 0
            newRow("service_fee") = 0
            newRow("service_amortize") = False
            newRow("terms") = 0
            newRow("date_granted") = ds
            newRow("first_paydate") = ds
            newRow("maturity") = ds
            newRow("notes") = DBNull.Value
            newRow("released") = False
            newRow("restructured") = False
            newRow("litigation") = False
            newRow("closed") = False
            newRow("diminishing") = True
            newRow("addon") = True
            newRow("deducted") = False
            newRow("posted") = False
            newRow("cancelled") = False
            newRow("date_created") = ds
            newRow("loan_status") = DBNull.Value
            newRow("loan_balance") = 0
            newRow("interest_forward") = 0
            newRow("declining") = False
            newRow("payroll") = True
            newRow("service_add_on") = False
            newRow("service_amount") = 0
            newRow("share_amort") = 0
            newRow("savings_amort") = 0
            myDataSetLoan.Tables(0).Rows.Add(newRow)

            ' The chosen document id goes to DocumentUsed as soon as the row exists, before any
            ' save. ButtonDelete_Click later passes the loan's document id to DocumentUnUsed.
            DocumentUsed(iddoc_num)

            TabControlLoanApplication.SelectedTab = TabPageLoanApplication
            Format_TextBox()
            ' Amortization, co-maker and transaction-detail rows are emptied so the new loan shows
            ' none of the previous loan's data.
            myDataSetAmortization.Tables(0).Rows.Clear()
            myDataSetComaker.Tables(0).Rows.Clear()
            myDataSetTranDet.Tables(0).Clear()
            ButtonSelectClient.Enabled = True
            BindingNavigatorComaker.Enabled = True
            ButtonSave.Enabled = True

            ' Delete, Search, Starting Number and Add stay disabled until SaveDataTable succeeds
            ' and re-enables them.
            ButtonDelete.Enabled = False
            ButtonSearch.Enabled = False
            ButtonStartingNumber.Enabled = False
            ButtonAdd.Enabled = False
            ButtonCalculateAmort.Enabled = True
            ' The document date can be edited only while gbInitial_Mode is True.
            If gbInitial_Mode = False Then
                DateTimePickerDocDate.Enabled = False
            Else
                DateTimePickerDocDate.Enabled = True
            End If

            ' The "Cancel" caption marks add mode. The Loan_ID_BeforeAdd check above reads it, so
            ' a second Add keeps the loan saved before the first one.
            btnClose.Text = "Cancel"

            ButtonSelectClient.Focus()

            ' Totals are refreshed so the now-empty grids show matching sums.
            RefreshTotals_Amortization()
            RefreshTotals()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAdd.Click
        AddNewRecord()
    End Sub

#End Region

#Region "DELETE"

    ''' <summary>
    ''' Only an admin may delete, which is stricter than the AddRight check for saving. A posted
    ''' loan is also refused without a message.
    ''' </summary>
    Private Sub ButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDelete.Click
        Dim Delete_reference As String

        Try
            If gbAdminStatus = False Then
                Exit Sub
            End If

            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If

            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                ' The document id and the display reference are read before removal, because the
                ' row is gone once RemoveCurrent and Update have run.
                Dim Loan_iddoc_num As String = myDataSetLoan.Tables(0).Rows(0)("iddoc_num")

                Delete_reference = "#" & TextBoxLoanNumber.Text

                ' RemoveCurrent marks the bound row deleted, and Update sends it to the database
                ' as a delete.
                myBindingSourceLoan.RemoveCurrent()
                myBindingSourceLoan.EndEdit()
                myAdapterLoan.Update(myDataSetLoan.Tables(0))

                Loan_ID = 0

                ButtonDelete.Enabled = False
                ButtonSave.Enabled = False
                ButtonSelectClient.Enabled = False

                DocumentUnUsed(Loan_iddoc_num)

                audit_doc_date = Format(DateTimePickerDocDate.Value, "yyyy-MM-dd")
                audit_reference = Delete_reference
                audit_activity = "DELETED"
                ' Builds the audit text from the reference and the date. Loan number L-10 gives
                ' "#L-10 / " followed by the yyyy-MM-dd document date.
                audit_str = audit_reference & " / " & audit_doc_date
                Add_Audit_Trail(audit_activity, "LOAN", audit_str)

                MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub
#End Region

#Region "Select Starting Number"
    Private Sub ButtonStartingNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStartingNumber.Click
        StartingNumber()
    End Sub

    ''' <summary>
    ''' Stores both the shown document number and its id. AddNewRecord later passes that id to the
    ''' unused-document picker as the search start.
    ''' </summary>
    Private Sub StartingNumber()
        Try
            If gbAdminStatus = False Then
                If AddRight = False Then
                    Exit Sub
                End If
            End If

            fSelectStartingNumber.iddoc_type_pass = DocType_ID

            If fSelectStartingNumber.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Application.DoEvents()
                TextBoxStartingNumber.Text = fSelectStartingNumber.doc_num_return
                StartingNumber_iddoc_num = fSelectStartingNumber.iddoc_num_return
            End If

            ButtonAdd.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region

#Region "Select Client"

    ''' <summary>
    ''' Writes the chosen client into Rows(0) of the loan table, so a loan row must already exist
    ''' from AddNewRecord or a load. Client_ID keeps a copy of the id for other code.
    ''' </summary>
    Private Sub SelectClient()
        Try
            If gbAdminStatus = False Then
                If AddRight = False Then
                    Exit Sub
                End If
            End If

            If fSelectClient.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

                Application.DoEvents()

                myDataSetLoan.Tables(0).Rows(0)("client_code") = fSelectClient.client_code_return
                myDataSetLoan.Tables(0).Rows(0)("account_name") = fSelectClient.client_name_return
                myDataSetLoan.Tables(0).Rows(0)("idclient") = fSelectClient.Idclient_return
                Client_ID = fSelectClient.Idclient_return

                DateTimePickerDocDate.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonSelectClient_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonSelectClient.Click
        SelectClient()
    End Sub

#End Region

#Region "KeyPress"

    ''' <summary>
    ''' Lets through digits, backspace (8) and the point (46). Setting KeyChar to Chr(0) cancels any
    ''' other key. Char.IsNumber also accepts non-ASCII numeric characters.
    ''' </summary>
    Private Sub TextBoxLoanAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxLoanAmount.KeyPress
        Try
            'Entering Decimal Places
            If Char.IsNumber(e.KeyChar) = False And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then
                e.KeyChar = Chr(0)
            End If

            'Allow one decimal point
            If Asc(e.KeyChar) = Asc(".") Then
                ' A second point is cancelled when the text already holds one.
                If InStr(TextBoxLoanAmount.Text, ".", CompareMethod.Text) <> 0 Then
                    e.KeyChar = Chr(0)
                End If

                'Two decimal places
                If InStr(TextBoxLoanAmount.Text, ".", CompareMethod.Text) <> 0 And TextBoxLoanAmount.Text.Length > 2 Then
                    TextBoxLoanAmount.SelectionStart = InStr(TextBoxLoanAmount.Text, ".", CompareMethod.Text)
                    TextBoxLoanAmount.SelectionLength = TextBoxLoanAmount.Text.Length - TextBoxLoanAmount.SelectionStart
                End If
            End If

            ' mPos is 0 when there is no point. decimal_point is True when the caret is at or
            ' after mPos. In "12.50" (mPos 3), caret 2 gives False and caret 3 gives True; with no
            ' point it is always True.
            Dim mPos As Integer = InStr(TextBoxLoanAmount.Text, ".", CompareMethod.Text)
            Dim selPos As Integer = TextBoxLoanAmount.SelectionStart

            If selPos < mPos Then
                decimal_point = False
            Else
                decimal_point = True
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

#End Region

#End Region

End Class
