' Loads, binds and saves a car loan application on this form. When the form is first shown it
' builds adapters and fills data sets for the loan, its amortization schedule, co-makers,
' transaction details, checks and post-dated checks, then binds the loan row's columns to the
' form's controls. Lookup lists of loan types, payment modes and charge types feed combo boxes,
' and choosing a charge type copies its rate, terms and service fee defaults into the form.
' Loan_ID drives the fills and is read back from the loan row after a save, while loaded_data
' controls whether charge defaults may overwrite a loaded loan.
Imports MySql.Data.MySqlClient
Partial Public Class frmLoanApplicationCar
   Inherits System.Windows.Forms.Form

   ''' <summary>
   ''' Order matters here: each adapter is created before its Fill call, because the Fill methods
   ''' set parameters on that adapter's SelectCommand. The loan table is filled before the bindings,
   ''' since the bindings need myBindingSourceLoan's columns.
   ''' </summary>
   Private Sub BasicForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
      Try
         ' Lets the newly shown form finish painting before the database calls hold the UI thread.
         System.Windows.Forms.Application.DoEvents()

         'Loan Application
         DocType_ID = GetDocTypeID("LOAN APPLICATION")

         myAdapterLoan = CreateAdapterCommands_Loan()
         FillDataLoan()

         myAdapterAmortization = CreateAdapterCommands_Amortization()
         FillData_Amortization()

         myAdapterComaker = CreateAdapterCommands_Comaker()
         FillData_Comaker()

         ' The loan type list is filled before the bindings so the combo already has its
         ' ValueMember when its SelectedValue is bound to idgl4.
         FillData_LoanType()
         FillData_ModePayment()

         myAdapterTranDet = CreateAdapterCommands_TranDet_NetProceeds()
         ' Net-proceeds details load for the current loan, while the voucher details and checks
         ' below start with id 0.
         FillData_TranDet(Loan_ID)

         myAdapterTran = CreateAdapterCommands_Tran()
         FillData_Tran()

         myAdapterTranDetCV = CreateAdapterCommands_TranDet()
         FillData_TranDetCV(0)

         myAdapterCheck = CreateAdapterCommands_Check_Out()
         FillData_Check(0)

         myAdapterPDC = CreateAdapterCommands_PDC()
         FillData_PDC()

         Set_Proc_Check_Tran_Exist()

         ' If FillDataLoan failed after clearing its tables, the count stays zero and the form is
         ' left unbound.
         If myDataSetLoan.Tables.Count > 0 Then
            DateTimePickerDocDate.DataBindings.Add("Text", myBindingSourceLoan, "doc_date")
            TextBoxLoanNumber.DataBindings.Add("Text", myBindingSourceLoan, "doc_num")
            TextBoxTotalLoanAmount.DataBindings.Add("Text", myBindingSourceLoan, "total_loan_amount")
            TextBoxClientCode.DataBindings.Add("Text", myBindingSourceLoan, "client_code")
            TextBoxClientName.DataBindings.Add("Text", myBindingSourceLoan, "account_name")
            ' These second controls share the binding source, so they always show the same current
            ' row as the first set.
            TextBoxLoanNumber2.DataBindings.Add("Text", myBindingSourceLoan, "doc_num")
            TextBoxClientCode2.DataBindings.Add("Text", myBindingSourceLoan, "client_code")
            TextBoxClientName2.DataBindings.Add("Text", myBindingSourceLoan, "account_name")

            ComboBoxLoanType.DataBindings.Add("SelectedValue", myBindingSourceLoan, "idgl4")
            TextBoxLoanAmount.DataBindings.Add("Text", myBindingSourceLoan, "loan_amount")
            TextBoxTerms.DataBindings.Add("Text", myBindingSourceLoan, "Terms")
            ComboBoxModePayment.DataBindings.Add("SelectedValue", myBindingSourceLoan, "idmodepayment")
            TextBoxNumberPayment.DataBindings.Add("Text", myBindingSourceLoan, "numberpayment")
            TextBoxInterestRate.DataBindings.Add("Text", myBindingSourceLoan, "interest_rate")

            TextBoxServiceFeeRate.DataBindings.Add("Text", myBindingSourceLoan, "service_rate")
            CheckBoxServiceFeeAmortize.DataBindings.Add("checked", myBindingSourceLoan, "service_amortize")
            CheckBoxServiceFeeAddOn.DataBindings.Add("checked", myBindingSourceLoan, "service_add_on")

            CheckBoxReleased.DataBindings.Add("checked", myBindingSourceLoan, "released")
            CheckBoxPosted.DataBindings.Add("checked", myBindingSourceLoan, "posted")
            CheckBoxClosed.DataBindings.Add("checked", myBindingSourceLoan, "closed")
            CheckBoxCancelled.DataBindings.Add("checked", myBindingSourceLoan, "cancelled")

            DateTimePickerDateGranted.DataBindings.Add("Text", myBindingSourceLoan, "date_granted")
            DateTimePickerFirstPayment.DataBindings.Add("Text", myBindingSourceLoan, "first_paydate")
            DateTimePickerMaturityDate.DataBindings.Add("Text", myBindingSourceLoan, "maturity")

            TextBoxAmortization.DataBindings.Add("Text", myBindingSourceLoan, "amortization")
            TextBoxPrincipal.DataBindings.Add("Text", myBindingSourceLoan, "principal")
            TextBoxInterest.DataBindings.Add("Text", myBindingSourceLoan, "interest")
            TextBoxServiceFee.DataBindings.Add("Text", myBindingSourceLoan, "service_fee")

            TextBoxServiceFeeFixAmt.DataBindings.Add("Text", myBindingSourceLoan, "service_amount")
            ComboBoxChargesType1.DataBindings.Add("SelectedValue", myBindingSourceLoan, "idloan_charges_type")
            RadioButtonDiminishing.DataBindings.Add("checked", myBindingSourceLoan, "diminishing")
            CheckBoxDeclining.DataBindings.Add("checked", myBindingSourceLoan, "declining")
            RadioButtonAddOn1.DataBindings.Add("checked", myBindingSourceLoan, "addon")
            RadioButtonDeductedInAdvance1.DataBindings.Add("checked", myBindingSourceLoan, "deducted")

            CheckBoxLitigation.DataBindings.Add("checked", myBindingSourceLoan, "litigation")
            CheckBoxRestructured.DataBindings.Add("checked", myBindingSourceLoan, "restructured")
            TextBoxNotes.DataBindings.Add("Text", myBindingSourceLoan, "notes")

            DateTimePickerDateCreated.DataBindings.Add("Text", myBindingSourceLoan, "date_created")
            DateTimePickerLastUpdate.DataBindings.Add("Text", myBindingSourceLoan, "last_update")
            TextBoxCreatedBy.DataBindings.Add("Text", myBindingSourceLoan, "user_name")

            RadioButtonPayroll.DataBindings.Add("checked", myBindingSourceLoan, "payroll")
            TextBoxSalary.DataBindings.Add("Text", myBindingSourceLoan, "salary")
            TextBoxPaySlipdeduction.DataBindings.Add("Text", myBindingSourceLoan, "payslip_deduction")
            TextBoxPrincipalForward.DataBindings.Add("Text", myBindingSourceLoan, "loan_balance")
            TextBoxInterestForward.DataBindings.Add("Text", myBindingSourceLoan, "interest_forward")

            ' Appending "" turns a Nothing SelectedValue into an empty string. loaded_data is
            ' still False here, so FillData_LoanCharges applies charge defaults only when Loan_ID
            ' is zero or less.
            FillData_LoanCharges(ComboBoxLoanType.SelectedValue & "")

            TableLayout_Disable()
            ButtonSearch.Enabled = True

            ' A new loan starts on the last loan type; the loop further down may move the
            ' selection to the configured car loan account.
            If Loan_ID <= 0 AndAlso ComboBoxLoanType.Items.Count > 0 Then
               ComboBoxLoanType.SelectedIndex = ComboBoxLoanType.Items.Count - 1
            End If
         End If

         ' Appending "" gives an empty string when a setting is Nothing.
         Housing_Loan_Code_ID = My.Settings.Car_Loan_Code & ""
         Housing_Loan_Insurance_ID = My.Settings.Car_Loan_Insurance & ""

         ' The returned GL code and name are joined with a space in the label, and the same is
         ' done for the insurance account.
         Dim dataGL As GL_INFO = GetGLCodeName(Housing_Loan_Code_ID)
         LabelHousingLoanCode.Text = dataGL.gl4_code & " " & dataGL.gl4_name

         dataGL = GetGLCodeName(Housing_Loan_Insurance_ID)
         LabelInsurancePayable.Text = dataGL.gl4_code & " " & dataGL.gl4_name

         ' For a new loan, steps through the loan types until the item's value equals the
         ' configured car loan GL id, ending on the last item if none matches. Example: values 10,
         ' 25, 31 with the setting "25" stop at index 1. Each SelectedIndex change raises the
         ' combo's selection-change events.
         With ComboBoxLoanType
            If Loan_ID <= 0 AndAlso .Items.Count > 0 Then
               Dim strText As String
               For iLoop As System.Int32 = 0 To .Items.Count - 1
                  .SelectedIndex = iLoop
                  strText = .SelectedValue 'Checks the stored Value.
                  If strText = Housing_Loan_Code_ID Then Exit For
               Next
            End If
         End With

      Catch ex As Exception
         MsgBox(ex.Message)
      Finally
         ' Set in Finally so it becomes True even after an error; from then on, charge-type
         ' defaults are applied to existing loans too.
         loaded_data = True
      End Try
   End Sub

   ''' <summary>
   ''' Clears the data set before filling so Tables(0) is always the freshly loaded "loan" table
   ''' that the binding source points to.
   ''' </summary>
   Private Sub FillDataLoan()
      Try
         ' Both branches run the same steps; a new loan (id zero or less) queries with a null id
         ' instead of Loan_ID.
         If Loan_ID <= 0 Then
            myDataSetLoan.Tables.Clear()
            myAdapterLoan.SelectCommand.Parameters("@idloan").Value = DBNull.Value
            myAdapterLoan.Fill(myDataSetLoan, "loan")
            myBindingSourceLoan.DataSource = myDataSetLoan.Tables(0)

            Exit Sub
         End If

         myDataSetLoan.Tables.Clear()
         myAdapterLoan.SelectCommand.Parameters("@idloan").Value = Loan_ID
         myAdapterLoan.Fill(myDataSetLoan, "loan")
         myBindingSourceLoan.DataSource = myDataSetLoan.Tables(0)

      Catch ex As Exception
         MsgBox(ex.Message)
      End Try
   End Sub

   ''' <summary>
   ''' Lists payment modes in ComboBoxModePayment, showing modepayment and storing idmodepayment.
   ''' </summary>
   Private Sub FillData_ModePayment()
      Dim dt As New DataTable
      Dim da As New MySqlDataAdapter
      Dim cmd As New MySqlCommand

      Try
         cmd.Connection = myConn
         cmd.CommandText = "SELECT idmodepayment, modepayment FROM modepayment "
         dt.Clear()
         da.SelectCommand = cmd
         da.Fill(myDataSetModePayment, "mode")

         If myDataSetModePayment.Tables(0).Rows.Count > 0 Then
            ComboBoxModePayment.DataSource = myDataSetModePayment.Tables(0)
            ComboBoxModePayment.DisplayMember = "modepayment"
            ComboBoxModePayment.ValueMember = "idmodepayment"
            ' Starts on the fourth mode when the list has rows; Enter_InterestRate later moves to
            ' the first mode for day-based terms.
            ComboBoxModePayment.SelectedIndex = 3
         End If

      Catch ex As Exception
         MsgBox(ex.Message)
      Finally
         dt.Dispose()
         da.Dispose()
         cmd.Dispose()
      End Try
   End Sub

   ''' <summary>
   ''' Fills the charge-type combo with the charge types belonging to the given loan type GL id.
   ''' </summary>
   Private Sub FillData_LoanCharges(ByVal idgl4 As String)
      Dim dt As New DataTable
      Dim da As New MySqlDataAdapter
      Dim cmd As New MySqlCommand

      Try
         cmd.Connection = myConn
         cmd.CommandText = "SELECT idloan_charges_type, loan_charges_type FROM loan_charges_type WHERE idgl4=@idgl4"
         cmd.Parameters.AddWithValue("@idgl4", idgl4)
         ' Clearing first keeps this query's result at Tables(0), which both branches bind.
         myDataSetLoanCharges.Tables.Clear()
         da.SelectCommand = cmd
         da.Fill(myDataSetLoanCharges, "loan_charges")
         'Fill the Combo box 
         If myDataSetLoanCharges.Tables(0).Rows.Count > 0 Then
            ComboBoxChargesType1.DataSource = myDataSetLoanCharges.Tables(0)
            ComboBoxChargesType1.DisplayMember = "loan_charges_type"
            ComboBoxChargesType1.ValueMember = "idloan_charges_type"

            ' The rates and terms of the first charge type in the list are applied at once,
            ' except while an existing loan is being loaded.
            If loaded_data Or Loan_ID <= 0 Then Enter_InterestRate(ComboBoxChargesType1.SelectedValue)
         Else
            ' With no charge types for this loan type, the text is cleared and the empty table is
            ' still bound, so nothing from the previous loan type stays listed.
            ComboBoxChargesType1.Text = ""
            ComboBoxChargesType1.DataSource = myDataSetLoanCharges.Tables(0)
            ComboBoxChargesType1.DisplayMember = "loan_charges_type"
            ComboBoxChargesType1.ValueMember = "idloan_charges_type"
         End If

      Catch ex As Exception
         MsgBox(ex.Message)
      Finally
         dt.Dispose()
         da.Dispose()
         cmd.Dispose()
      End Try
   End Sub

   ''' <summary>
   ''' Reads one charge-type row and copies its defaults into the form's rate, terms, service fee
   ''' and add-on controls. Nullable numeric columns fall back to 0, while interest_type, terms_type
   ''' and the two add-on flags are read as stored.
   ''' </summary>
   Private Sub Enter_InterestRate(ByVal idloan_charges_type As String)
      Dim dt As New DataTable
      Dim da As New MySqlDataAdapter
      Dim cmd As New MySqlCommand

      With dt
         Try
            cmd.Connection = myConn
            cmd.CommandText = "SELECT interest_rate, interest_type, terms, terms_type, service_rate, interest_add_on, service_add_on, service_amount " & _
                            "FROM loan_charges_type WHERE idloan_charges_type=@idloan_charges_type "
            cmd.Parameters.AddWithValue("@idloan_charges_type", idloan_charges_type)
            .Clear()
            da.SelectCommand = cmd
            da.Fill(dt)

            'Populate the form TextBox interest with dt.Rows(0)("interest_rate")
            Dim MyTable As DataTable = dt
            If dt.Rows.Count > 0 Then
               Dim interest_rate As Decimal = 0
               Dim terms As Decimal = 0
               Dim service_rate As Decimal = 0
               Dim interest_add_on As Boolean = False
               Dim service_add_on As Boolean = False
               Dim service_amount As Decimal = 0

               If Not IsDBNull(MyTable.Rows(0)("interest_rate")) Then interest_rate = MyTable.Rows(0)("interest_rate")
               ' interest_type and terms_type are not declared here; they are kept in fields
               ' outside this method.
               interest_type = MyTable.Rows(0)("interest_type")
               If Not IsDBNull(MyTable.Rows(0)("terms")) Then terms = MyTable.Rows(0)("terms")
               terms_type = MyTable.Rows(0)("terms_type")
               If Not IsDBNull(MyTable.Rows(0)("service_rate")) Then service_rate = MyTable.Rows(0)("service_rate")
               interest_add_on = MyTable.Rows(0)("interest_add_on")
               service_add_on = MyTable.Rows(0)("service_add_on")
               If Not IsDBNull(MyTable.Rows(0)("service_amount")) Then service_amount = MyTable.Rows(0)("service_amount")
               TextBoxInterestRate.Text = interest_rate
               LabelInterestType.Text = "Interest Rate / " & interest_type & " %"
               TextBoxTerms.Text = terms
               LabelTerms.Text = "Terms / " & terms_type
               TextBoxServiceFeeRate.Text = service_rate
               ' FormatNumber keeps two decimals, a leading zero and parentheses for negatives:
               ' 0.5 becomes "0.50" and -12 becomes "(12.00)".
               TextBoxServiceFeeFixAmt.Text = FormatNumber(service_amount, 2, True, True)
               ' A true add-on flag checks the add-on option; otherwise the deducted-in-advance
               ' option is checked.
               If interest_add_on Then RadioButtonAddOn1.Checked = interest_add_on Else RadioButtonDeductedInAdvance1.Checked = True
               If service_add_on Then CheckBoxServiceFeeAddOn.Checked = service_add_on Else CheckBoxServiceFeeAddOn.Checked = False
               ' Day-based terms switch the payment mode to the first entry in the mode list.
               If terms_type = "DAY" Then ComboBoxModePayment.SelectedIndex = 0 ' changed mode of payment compute daily
               ' Called only after terms, rates and mode of payment have been filled in above.
               Calculate_NumberPayment()

            End If ' If dt.Rows.Count > 0 
         Catch ex As Exception
            MsgBox(ex.Message)
         Finally
            dt.Dispose()
            da.Dispose()
            cmd.Dispose()
         End Try
      End With ' existance dt
   End Sub

   ''' <summary>
   ''' Loan types are subsidiary debit GL accounts of the current project, ordered by name, showing
   ''' short_name when it is not null and gl4_name otherwise.
   ''' </summary>
   Private Sub FillData_LoanType()
      Dim dt As New DataTable
      Dim da As New MySqlDataAdapter
      Dim cmd As New MySqlCommand

      With dt
         Try
            cmd.Connection = myConn
            cmd.CommandText = "SELECT idgl4, if(isnull(short_name),gl4_name,short_name) as gl4_name FROM gl4 WHERE idproject=@idproject AND subsidiary='1' AND debit='1' ORDER BY gl4_name"
            cmd.Parameters.AddWithValue("@idproject", ProjectID & "")
            .Clear()
            da.SelectCommand = cmd
            da.Fill(myDataSetLoanType, "gl4")
            'Fill the Combo box 
            If myDataSetLoanType.Tables(0).Rows.Count > 0 Then
               ComboBoxLoanType.DataSource = myDataSetLoanType.Tables(0)
               ComboBoxLoanType.DisplayMember = "gl4_name"
               ComboBoxLoanType.ValueMember = "idgl4"
            End If

         Catch ex As Exception
            MsgBox(ex.Message)
         Finally
            dt.Dispose()
            da.Dispose()
            cmd.Dispose()
         End Try
      End With ' existance dt
   End Sub

   ''' <summary>
   ''' Loads the schedule rows for Loan_ID into the grid and fixes the display order of its columns.
   ''' </summary>
   Private Sub FillData_Amortization()
      Try
         myDataSetAmortization.Tables.Clear()
         myAdapterAmortization.SelectCommand.Parameters("@idloan").Value = Loan_ID
         myAdapterAmortization.Fill(myDataSetAmortization, "amort")
         myBindingSourceAmortization.DataSource = myDataSetAmortization.Tables(0)
         DataGridViewAmortization.DataSource = myBindingSourceAmortization

         ' Any of these columns missing from the query raises an error that the Catch below
         ' reports.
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
   ''' Loads co-makers for Loan_ID into both the grid and the navigator, which share one binding
   ''' source, so navigating moves the grid's current row.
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

            ' The id columns are placed after the readable columns.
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
   ''' Works on the separate loan-select data set, not the loan set that SaveDataTable writes.
   ''' </summary>
   Private Sub CheckforChanges()
      Try
         ' Validate and EndEdit push pending control edits into the data set, so HasChanges also
         ' sees the field still being edited.
         Me.Validate()
         myBindingSourceLoanSelect.EndEdit()

         If myDataSetLoanSelect.HasChanges Then
            Dim response As MsgBoxResult

            response = MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Me.Text)

            If response = MsgBoxResult.Yes Then
               myAdapterLoanSelect.Update(myDataSetLoanSelect.Tables(0))
               MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
            End If
         End If

      Catch ex As Exception
         ' Database errors are matched by message text: any message containing "Column" is shown
         ' as an empty-column warning, and one containing "Duplicate" as a duplicate warning.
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
   ''' Returns True when no exception occurs, including when nothing had changed; any error leaves
   ''' the False set on the next line.
   ''' </summary>
   Private Function SaveDataTable() As Boolean
      SaveDataTable = False
      Try
         Me.Cursor = Cursors.WaitCursor
         System.Windows.Forms.Application.DoEvents()
         Me.Validate()

         ' Each pending edit is committed first so the HasChanges checks below see it.
         myBindingSourceLoan.EndEdit()
         myBindingSourceComaker.EndEdit()
         myBindingSourceTranDet.EndEdit()
         myBindingSourcePDC.EndEdit()
         ' If any of the four sets changed, all four adapters run; a table without changes sends
         ' no commands. The loan is written first, before the rows that refer to it.
         If myDataSetLoan.HasChanges() Or myDataSetComaker.HasChanges Or myDataSetTranDet.HasChanges Or myDataSetPDC.HasChanges Then
            myAdapterLoan.Update(myDataSetLoan.Tables(0))
            myAdapterComaker.Update(myDataSetComaker.Tables(0))
            myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
            myAdapterPDC.Update(myDataSetPDC.Tables(0))

            ' A newly inserted loan row still has a null id, so the last inserted id is fetched
            ' and written into the row.
            If IsDBNull(myDataSetLoan.Tables(0).Rows(0)("idloan")) Then ' get the new included id 
               Loan_ID = GetLastID()
               myDataSetLoan.Tables(0).Rows(0)("idloan") = Loan_ID
            End If
            ' The loan adapter may bring the new id back into the row itself (ModuleCommands).
            Loan_ID = myDataSetLoan.Tables(0).Rows(0)("idloan")

            ' Reformats the form's displayed values after a save that had changes.
            Format_TextBox() ' if the form is modified rest of data will be format 
         End If 'has changes

         ' These buttons are re-enabled after every successful call, even when nothing was saved.
         ButtonDelete.Enabled = True
         ButtonStartingNumber.Enabled = True
         ButtonAdd.Enabled = True
         ButtonSearch.Enabled = True
         btnClose.Text = "Close"

         Return True
      Catch ex As Exception
         ' Same message matching as CheckforChanges, with an extra case for out-of-range values.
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
         ' Restores the cursor whether the save succeeded or failed.
         Me.Cursor = Cursors.Default
      End Try
   End Function

   Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
      Try
         ' Returns without a message when the user has neither add rights nor admin status.
         If AddRight = False And gbAdminStatus = False Then Exit Sub

         ' Posted loans are never saved from this button.
         If CheckBoxPosted.Checked = True Then Exit Sub

         If SaveDataTable() = True Then
            MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
         End If
      Catch ex As Exception
         MsgBox(ex.Message)
      End Try
   End Sub

End Class
