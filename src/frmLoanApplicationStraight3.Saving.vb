' Loads loan-charge defaults and lookup lists into the loan application form, fills the
' amortization and co-maker grids for the current Loan_ID, and adds, saves and deletes a loan
' record. A new loan starts in StartingNumber, which picks a document series. AddNewRecord needs
' that series to choose an unused document number, then resets the loan dataset to one new row of
' defaults. SaveDataTable writes the loan, then the co-makers, then the transaction details,
' giving added co-maker rows the new loan's id. All queries share myConn, and Loan_ID ties the
' loan row to the grids that are filled from it.
Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplicationStraight3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads one loan_charges_type row by id and copies its rates, terms and add-on flags into the
    ''' input controls. interest_type and terms_type are not declared here, so the values written to
    ''' them outlive this call.
    ''' </summary>
    Private Sub Enter_InterestRate(ByVal idloan_charges_type As String)
        Dim dt As New DataTable
        Dim da As New MySqlDataAdapter
        Dim sql As New MySqlCommand

        Try
            sql.Connection = myConn

            sql.CommandText = "SELECT interest_rate, interest_type, terms, terms_type, " & _
                              "service_rate, interest_add_on, service_add_on " & _
                              "FROM loan_charges_type WHERE idloan_charges_type=@idloan_charges_type "
            sql.Parameters.AddWithValue("@idloan_charges_type", idloan_charges_type)

            dt.Clear()
            da.SelectCommand = sql
            da.Fill(dt)

            With dt
                ' Only the first matching row is used; when no row matches, every control keeps
                ' its previous value.
                If dt.Rows.Count > 0 Then
                    Dim interest_rate As Decimal = 0
                    Dim terms As Decimal = 0
                    Dim service_rate As Decimal = 0
                    Dim interest_add_on As Boolean = False
                    Dim service_add_on As Boolean = False

                    ' Each Item is converted implicitly to the local's type, so a DBNull in any
                    ' column throws here and the Catch reports it, leaving the controls filled
                    ' only up to that point.
                    interest_rate = .Rows(0).Item("interest_rate")
                    interest_type = .Rows(0).Item("interest_type")
                    terms = .Rows(0).Item("terms")
                    terms_type = .Rows(0).Item("terms_type")
                    service_rate = .Rows(0).Item("service_rate")
                    interest_add_on = .Rows(0).Item("interest_add_on")
                    service_add_on = .Rows(0).Item("service_add_on")

                    TextBoxInterestRate.Text = interest_rate
                    LabelInterestType.Text = "Interest Rate / " & interest_type & " %"
                    LabelTerms.Text = "Terms / " & terms_type
                    TextBoxServiceFeeRate.Text = service_rate

                    ' A false interest_add_on selects the deducted-in-advance option instead, so
                    ' one of the two radio buttons is always set from the charge type.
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

                    ' Only the DAY terms type forces the payment mode to the first list item; any
                    ' other type leaves the current selection as it is.
                    If terms_type = "DAY" Then
                        ComboBoxModePayment.SelectedIndex = 0
                    End If

                End If
            End With

        Catch ex As Exception
            ' Errors are only shown as a message box; the caller gets no sign that loading failed.
            MsgBox(ex.Message)
        Finally
            With dt
                .Dispose()
            End With
            With da
                .Dispose()
            End With
            With sql
                .Dispose()
            End With
        End Try
    End Sub

    Private Sub FillData_LoanType()
        Dim dt As New DataTable
        Dim da As New MySqlDataAdapter
        Dim sql As New MySqlCommand
        Try
            sql.Connection = myConn

            ' Loan types are the project's gl4 accounts flagged as subsidiary and debit, shown by
            ' short_name when it is set and by gl4_name otherwise, and sorted by the shown name.
            sql.CommandText = "SELECT idgl4, if(isnull(short_name),gl4_name,short_name) as gl4_name FROM gl4 " & _
                              "WHERE idproject=@idproject AND subsidiary='1' AND debit='1' " & _
                              "ORDER BY gl4_name"
            sql.Parameters.AddWithValue("@idproject", ProjectID)

            dt.Clear()
            da.SelectCommand = sql
            ' Results go into myDataSetLoanType under the table name gl4, not into the local dt,
            ' which is only cleared and disposed.
            da.Fill(myDataSetLoanType, "gl4")

            ' The combo box is bound only when rows came back, so an empty result leaves any
            ' earlier binding in place.
            If myDataSetLoanType.Tables(0).Rows.Count > 0 Then
                With ComboBoxLoanType
                    .DataSource = myDataSetLoanType.Tables(0)
                    .DisplayMember = "gl4_name"
                    .ValueMember = "idgl4"
                End With
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            With dt
                .Dispose()
            End With
            With da
                .Dispose()
            End With
            With sql
                .Dispose()
            End With
        End Try
    End Sub

    Private Sub FillData_Amortization()
        Try
            ' Removing the tables first lets Fill build a fresh amort table for the current
            ' Loan_ID, so Tables(0) is always that table; the adapter's select command must
            ' already hold an @idloan parameter.
            myDataSetAmortization.Tables.Clear()
            myAdapterAmortization.SelectCommand.Parameters("@idloan").Value = Loan_ID
            myAdapterAmortization.Fill(myDataSetAmortization, "amort")
            myBindingSourceAmortization.DataSource = myDataSetAmortization.Tables(0)
            DataGridViewAmortization.DataSource = myBindingSourceAmortization

            'show column position
            With DataGridViewAmortization
                .Columns("pay_order").DisplayIndex = 0
                .Columns("date_payment").DisplayIndex = 1
                .Columns("principal").DisplayIndex = 2
                .Columns("interest").DisplayIndex = 3
                .Columns("amount").DisplayIndex = 4
                .Columns("balance").DisplayIndex = 5
                .Columns("service").DisplayIndex = 6
                .Columns("service_balance").DisplayIndex = 7
                .Columns("total_amort").DisplayIndex = 8
                .Columns("loan_balance").DisplayIndex = 9
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FillData_Comaker()
        Try
            ' Same rebuild pattern as the amortization grid: clear, refill for Loan_ID, then
            ' rebind.
            myDataSetComaker.Tables.Clear()
            myAdapterComaker.SelectCommand.Parameters("@idloan").Value = Loan_ID
            myAdapterComaker.Fill(myDataSetComaker, "comaker")
            myBindingSourceComaker.DataSource = myDataSetComaker.Tables(0)
            DataGridViewCoMaker.DataSource = myBindingSourceComaker

            ' The navigator shares the grid's binding source, so rows it adds or deletes are the
            ' co-maker changes that SaveDataTable later writes.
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

    'check for changes
    Private Sub CheckforChanges()
        Try
            ' Validate and EndEdit push edits still pending in bound controls into the dataset, so
            ' HasChanges can see them.
            Me.Validate()
            myBindingSourceLoanSelect.EndEdit()
            ' Only the separate loan-select dataset is checked here, not the loan dataset that
            ' SaveDataTable writes.
            If myDataSetLoanSelect.HasChanges Then
                ' Display message.
                If MsgBox("Your changes haven't been saved yet. Do you want to save them?", _
                          MsgBoxStyle.YesNo + MsgBoxStyle.Information, Me.Text) = MsgBoxResult.Yes Then
                    ' User chose Yes.
                    myAdapterLoanSelect.Update(myDataSetLoanSelect.Tables(0))
                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End If
            End If
        Catch ex As Exception
            ' Errors are sorted by message text: a message containing Column or Duplicate gets a
            ' short explanation, and any other message is shown as it is.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If
        End Try
    End Sub

    'save data
    Private Function SaveDataTable() As Boolean
        Dim bolresponse As Boolean = False
        Try
            ' The wait cursor is set and DoEvents lets the form repaint before the blocking
            ' database updates.
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            Me.Validate()
            myBindingSourceLoan.EndEdit()
            myBindingSourceComaker.EndEdit()
            myBindingSourceTranDet.EndEdit()

            ' A change in any one of the three datasets writes all three; adapters whose tables
            ' are unchanged send nothing.
            If myDataSetLoan.HasChanges = True Or myDataSetComaker.HasChanges = True Or myDataSetTranDet.HasChanges = True Then
                ' The loan is written first, so a new loan has its database id before the co-maker
                ' rows that refer to it.
                myAdapterLoan.Update(myDataSetLoan.Tables(0))

                ' A new loan row has no idloan until the database assigns one, so it is read back
                ' with GetLastID right after the loan update and given to the new co-makers.
                ' Writing it into the row marks the row Modified again, so the dataset reports
                ' changes until the next save.
                If IsDBNull(myDataSetLoan.Tables(0).Rows(0).Item("idloan")) Then
                    Loan_ID = GetLastID()
                    myDataSetLoan.Tables(0).Rows(0).Item("idloan") = Loan_ID
                    For Each drComaker As DataRow In myDataSetComaker.Tables(0).Rows
                        If drComaker.RowState = DataRowState.Added Then drComaker.Item("idloan") = Loan_ID
                    Next
                End If

                ' Co-makers are written before transaction details; if either update throws, the
                ' loan row written above stays saved.
                myAdapterComaker.Update(myDataSetComaker.Tables(0))
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                ' The loan adapter may bring the new id back into the row itself (ModuleCommands).
                Loan_ID = myDataSetLoan.Tables(0).Rows(0).Item("idloan")

                ' Format_TextBox runs only after an actual save, to reformat the fields from the
                ' updated row.
                Format_TextBox()
            End If

            ' The buttons are re-enabled and True is returned whenever no exception occurs, even
            ' when nothing had changed.
            ButtonDelete.Enabled = True
            ButtonStartingNumber.Enabled = True
            ButtonAdd.Enabled = True
            ButtonSearch.Enabled = True
            btnClose.Text = "Close"
            bolresponse = True

        Catch ex As Exception
            ' Same message mapping as CheckforChanges, plus Out of range; on any error the
            ' function returns False.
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
            ' The cursor is restored on both success and failure.
            Me.Cursor = Cursors.Default
        End Try

        Return bolresponse
    End Function

    'save all table
    Private Sub ButtonSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        Try
            'validate form permission
            If gbAdminStatus = False Then
                If AddRight = False Then
                    Exit Sub
                End If
            End If

            ' A posted loan is never saved, and the user gets no message saying so.
            If CheckBoxPosted.Checked = True Then Exit Sub

            If SaveDataTable() Then
                MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    'add record
    Private Sub AddNewRecord()
        Try
            'validate form permission
            If gbAdminStatus = False Then
                If AddRight = False Then
                    Exit Sub
                End If
            End If

            ' The starting number seeds the unused-document search below, so adding stops until
            ' one is chosen.
            If TextBoxStartingNumber.Text = "" Then
                MsgBox("Please enter Starting number.", MsgBoxStyle.Information, Me.Text)
                ButtonStartingNumber.Focus()
                Exit Sub
            End If

            Dim iddoc_num As String = Nothing
            Dim doc_num As String = Nothing

            ' The picker gets the document type and the starting document id and returns the
            ' chosen id and number; cancelling it leaves the current loan untouched.
            fSelectDocumentUnused.iddoc_type_pass = DocType_ID
            fSelectDocumentUnused.iddoc_num_search_pass = StartingNumber_iddoc_num

            If fSelectDocumentUnused.ShowDialog() = DialogResult.OK Then
                iddoc_num = fSelectDocumentUnused.iddoc_num_return
                doc_num = fSelectDocumentUnused.doc_num_return
            Else
                Exit Sub
            End If

            'document date
            Dim sdate As Date = GetServerDate()

            ' The new loan has no id until it is saved; Cancel shows the loan kept here again.
            If btnClose.Text <> "Cancel" Then Loan_ID_BeforeAdd = Loan_ID
            ' Zero stands for the unsaved loan; SaveDataTable decides a row is new by its DBNull
            ' idloan, not by this value.
            Loan_ID = 0
            'clear dataset
            myDataSetLoan.Tables(0).Clear()

            'new row
            Dim drNewRow As DataRow = myDataSetLoan.Tables(0).NewRow()
            ' Every column of the new row gets a default here, with DBNull for the client, account
            ' and charge type that the user picks later.
            drNewRow("idproject") = ProjectID
            drNewRow("iddoc_num") = iddoc_num
            drNewRow("doc_num") = doc_num
            drNewRow("doc_date") = GetServerDate()
            drNewRow("idgl4") = System.DBNull.Value
            drNewRow("idclient") = System.DBNull.Value
            drNewRow("idusers") = gsUserID
            drNewRow("idloan_charges_type") = System.DBNull.Value
            drNewRow("loan_amount") = 0
            drNewRow("interest_rate") = 0
            drNewRow("service_rate") = 0
            drNewRow("amortization") = 0
            drNewRow("numberpayment") = 0
            drNewRow("idmodepayment") = 4
            drNewRow("principal") = 0
            drNewRow("interest") = 0
            drNewRow("service_fee") = 0
            drNewRow("service_amortize") = False
            drNewRow("terms") = 0
            drNewRow("date_granted") = sdate
            drNewRow("first_paydate") = sdate
            drNewRow("maturity") = sdate
            drNewRow("notes") = System.DBNull.Value
            drNewRow("released") = False
            drNewRow("restructured") = False
            drNewRow("litigation") = False
            drNewRow("closed") = False
            drNewRow("diminishing") = True
            drNewRow("addon") = True
            drNewRow("deducted") = False
            drNewRow("posted") = False
            drNewRow("cancelled") = False
            drNewRow("date_created") = sdate
            drNewRow("loan_status") = System.DBNull.Value
            drNewRow("loan_balance") = 0
            drNewRow("interest_forward") = 0
            drNewRow("declining") = False
            drNewRow("payroll") = False
            drNewRow("service_add_on") = False
            drNewRow("service_amount") = 0

            ' The document number is marked used as soon as the row is added, before any save.
            myDataSetLoan.Tables(0).Rows.Add(drNewRow)
            DocumentUsed(iddoc_num)

            'tab
            TabControlLoanApplication.SelectedTab = TabPageLoanApplication

            'format fields
            Format_TextBox()

            'clear dataset
            myDataSetAmortization.Tables(0).Rows.Clear()
            ' Rows.Clear drops the previous loan's co-makers and details without marking them
            ' Deleted, so the next save deletes nothing for that loan.
            myDataSetComaker.Tables(0).Rows.Clear()
            myDataSetTranDet.Tables(0).Clear()

            'enable buttons
            ButtonSelectClient.Enabled = True
            BindingNavigatorComaker.Enabled = True
            ButtonSave.Enabled = True
            ButtonDelete.Enabled = False
            ButtonSearch.Enabled = False
            ButtonStartingNumber.Enabled = False
            ButtonAdd.Enabled = False
            ' The document date can be edited only in initial mode.
            If gbInitial_Mode = False Then
                DateTimePickerDocDate.Enabled = False
            Else
                DateTimePickerDocDate.Enabled = True
            End If
            ' The Cancel caption also acts as a flag: AddNewRecord checks it before storing
            ' Loan_ID_BeforeAdd, and SaveDataTable sets it back to Close.
            btnClose.Text = "Cancel"

            'set focus
            ButtonSelectClient.Focus()

            ' Totals are recalculated for the grids just emptied.
            RefreshTotals_Amortization()
            RefreshTotals()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    'add new row
    Private Sub ButtonAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonAdd.Click
        AddNewRecord()
    End Sub

    'delete row
    Private Sub ButtonDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonDelete.Click
        Try
            'validate form permission
            If gbAdminStatus = False Then
                Exit Sub
            End If

            If CheckBoxPosted.Checked = True Then Exit Sub

            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo + _
                      MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then

                ' The document id is read before the row is removed, because a row marked Deleted
                ' can no longer give its current values.
                Dim sdocnum As String = myDataSetLoan.Tables(0).Rows(0).Item("iddoc_num")
                ' RemoveCurrent marks the loan row Deleted and Update sends the delete; the
                ' co-maker and detail datasets are not touched here.
                myBindingSourceLoan.RemoveCurrent()
                myBindingSourceLoan.EndEdit()
                myAdapterLoan.Update(myDataSetLoan.Tables(0))

                Loan_ID = 0
                ButtonDelete.Enabled = False
                ButtonSave.Enabled = False
                ButtonSelectClient.Enabled = False

                ' The document number is freed only after the database delete succeeds; if Update
                ' throws, this line is skipped.
                DocumentUnUsed(sdocnum)

                MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")
            End If

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)

        End Try
    End Sub

    'SI number series
    Private Sub ButtonStartingNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStartingNumber.Click
        StartingNumber()
    End Sub

    Private Sub StartingNumber()
        Try
            'validate form permission
            If gbAdminStatus = False Then
                If AddRight = False Then
                    Exit Sub
                End If
            End If

            ' The picker is limited to this form's document type; its result is kept for
            ' AddNewRecord.
            fSelectStartingNumber.iddoc_type_pass = DocType_ID

            If fSelectStartingNumber.ShowDialog() = DialogResult.OK Then
                ' Both the shown number and its document id are kept; AddNewRecord passes the id
                ' on as the search start.
                TextBoxStartingNumber.Text = fSelectStartingNumber.doc_num_return
                StartingNumber_iddoc_num = fSelectStartingNumber.iddoc_num_return
            End If

            ButtonAdd.Focus()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    'select client
    Private Sub SelectClient()
        Try
            'validate form permission
            If gbAdminStatus = False Then
                If AddRight = False Then
                    Exit Sub
                End If
            End If

            If fSelectClient.ShowDialog() = DialogResult.OK Then
                ' The client is written into the single loan row, so a loan row must already be
                ' loaded or added.
                myDataSetLoan.Tables(0).Rows(0).Item("client_code") = fSelectClient.client_code_return
                myDataSetLoan.Tables(0).Rows(0).Item("account_name") = fSelectClient.client_name_return
                myDataSetLoan.Tables(0).Rows(0).Item("idclient") = fSelectClient.Idclient_return

                ' Client_ID keeps the chosen client apart from the row value for other code on the
                ' form.
                Client_ID = fSelectClient.Idclient_return
                TextBoxLoanAmount.Focus()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    'select client
    Private Sub ButtonSelectClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelectClient.Click
        SelectClient()
    End Sub

    Private Sub TextBoxLoanAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxLoanAmount.KeyPress
        ' Only number characters, backspace (8) and period (46) pass; setting KeyChar to Nothing
        ' makes it char 0, which cancels the keystroke.
        If Char.IsNumber(e.KeyChar) = False And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then
            e.KeyChar = Nothing
        End If
        ' A second period is refused: InStr returns the position of the existing one, and any
        ' non-zero position converts to True, so with the text 12.5 typing a period gives 3 and
        ' the key is dropped.
        If Asc(e.KeyChar) = 46 AndAlso InStr(TextBoxLoanAmount.Text, ".", CompareMethod.Text) Then
            e.KeyChar = Nothing
        End If
    End Sub

End Class
