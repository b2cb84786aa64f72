' Loads one loan into the screen, runs its post, cancel and release status changes, and shows its
' totals. RefreshLoan fills the loan row and its child tables, copies the stored settings onto the
' controls, then recomputes the Net Proceeds totals, the amortization totals and the bank-wide
' payment from those tables and text boxes. It also loads the linked voucher when idtran is set.
' PostTran, CancelTran and ReleaseLoan each flip a status checkbox and save it, mostly through
' SaveDataTable. Posting needs amort rows, counted over the shared connection myConn.
Imports MySql.Data.MySqlClient

' Members and event handlers of this loan application screen. Those marked 'as in' work as in the
' sibling loan application named (same controls, adapters and tables).
Partial Public Class frmLoanApplication_ZALVATIA2

    ' RefreshLoan: as in frmLoanApplication_Restructure2 (frmLoanApplication_Restructure2.CoMakersAndRefresh.vb)
    Private Sub RefreshLoan()

        ' Clears the voucher and bank identifiers first, so a loan without idtran does not keep
        ' the values of the previously shown loan; they are set again only in the idtran branch
        ' below.
        IDTran = 0
        IDBank = 0
        IDBankGL = 0
        IDCheck = 0
        CV_iddoc_num = ""
        TextBoxBank.Text = ""
        TextBoxCheckNumber.Text = ""
        TextBoxCVDocNum.Text = ""
        ' FillDataLoan must run before the rest, because every later read uses Rows(0) of
        ' myDataSetLoan, which throws if no loan row was loaded.
        FillDataLoan()
        FillData_Amortization()
        FillData_Comaker()
        FillData_TranDet(Loan_ID)
        FillData_PDC()
        ' The charges list is filled for the loan type currently selected in ComboBoxLoanType, so
        ' that selection must already match the loaded loan.
        FillData_LoanCharges(ComboBoxLoanType.SelectedValue)
        ComboBoxChargesType1.SelectedValue = myDataSetLoan.Tables(0).Rows(0)("idloan_charges_type")
        ' The stored addon flag picks the radio button: True selects add-on, False selects
        ' deducted in advance. A DBNull in this or the other flag columns would fail the Boolean
        ' conversion.
        If myDataSetLoan.Tables(0).Rows(0)("addon") Then
            RadioButtonAddOn1.Checked = True
        Else
            RadioButtonDeductedInAdvance1.Checked = True
        End If
        CheckBoxServiceFeeAddOn.Checked = myDataSetLoan.Tables(0).Rows(0)("service_add_on")
        CheckBoxServiceFeeAmortize.Checked = myDataSetLoan.Tables(0).Rows(0)("service_amortize")
        CheckBoxDeclining.Checked = myDataSetLoan.Tables(0).Rows(0)("declining")
        ' Stored values go in as raw text; Format_TextBox then applies the display format.
        TextBoxTerms.Text = myDataSetLoan.Tables(0).Rows(0)("Terms")
        TextBoxNumberPayment.Text = myDataSetLoan.Tables(0).Rows(0)("numberpayment")
        TextBoxInterestRate.Text = myDataSetLoan.Tables(0).Rows(0)("interest_rate")
        TextBoxServiceFeeRate.Text = myDataSetLoan.Tables(0).Rows(0)("service_rate")
        TextBoxServiceFeeFixAmt.Text = myDataSetLoan.Tables(0).Rows(0)("service_amount")
        Format_TextBox()
        ''Enable/Disable tablelayout
        If CheckBoxPosted.Checked Then
            TableLayout_Disable()
        Else
            TableLayout_Enable()
        End If

        If CheckBoxClosed.Checked Then
            CheckBoxClosed.ForeColor = Drawing.Color.Red
        Else
            CheckBoxClosed.ForeColor = Drawing.Color.Black
        End If

        If CheckBoxPosted.Checked Then
            CheckBoxPosted.ForeColor = Drawing.Color.Green
        Else
            CheckBoxPosted.ForeColor = Drawing.Color.Black

        End If

        ' These run after the fills and text assignments because they read the freshly loaded
        ' datasets and the Terms, NumberPayment and InterestRate boxes set above.
        RefreshTotals()
        RefreshTotals_Amortization()
        CalculateBankWide()
        ''get tran
        If IsDBNull(myDataSetLoan.Tables(0).Rows(0)("idtran")) Then
            ''no record yet
        Else
            IDTran = myDataSetLoan.Tables(0).Rows(0)("idtran")
            CV_iddoc_num = Get_CV_iddoc_num(IDTran)
            TextBoxCVDocNum.Text = Get_CV_Doc_Num(CV_iddoc_num)
            FillData_Tran()
        End If

        ' Records the loaded radio choices in form-level fields.
        r_straight = RadioButtonStraight.Checked
        r_dim = RadioButtonDiminishing.Checked
        r_addon = RadioButtonAddOn1.Checked
        r_deducted = RadioButtonDeductedInAdvance1.Checked
        ' The document date is editable only in initial mode.
        If gbInitial_Mode Then
            DateTimePickerDocDate.Enabled = True
        Else
            DateTimePickerDocDate.Enabled = False
        End If


    End Sub

    ' TableLayout_Enable: as in frmLoanApplication_Restructure2 (frmLoanApplication_Restructure2.CoMakersAndRefresh.vb)
    Private Sub TableLayout_Enable()
        ' TableLayout_Disable does not touch ButtonStartingNumber or ButtonAdd, so these stay as
        ' this method left them after a post.
        ButtonSelectClient.Enabled = True
        BindingNavigatorComaker.Enabled = True
        ButtonSave.Enabled = True
        ButtonDelete.Enabled = True
        ButtonSearch.Enabled = True
        ButtonStartingNumber.Enabled = True
        ButtonAdd.Enabled = True
        ButtonCalculateAmort.Enabled = True
        ButtonRefresh.Enabled = True
    End Sub

    ' PostTran: as in frmLoanApplication_Restructure2 (frmLoanApplication_Restructure2.StraightAmortization.vb)
    Private Sub PostTran()
        ' Users with neither admin status nor AddRight leave without a message; everyone else
        ' needs a saved loan (Loan_ID above 0).
        If gbAdminStatus = False And AddRight = False Then
            Exit Sub
        Else
            If Loan_ID <= 0 Then
                MsgBox("Please save loan first.", MsgBoxStyle.Information, Text)
                Exit Sub
            End If
        End If
        Try
            ' The posted box decides the direction: checked means un-post, unchecked means post.
            If CheckBoxPosted.Checked Then
                'For UNPOST
                If gbAdminStatus = False Then
                    Exit Sub
                Else
                    If gbInitial_Mode = False And TransactionLock(Me.DateTimePickerDocDate.Value) = True Then
                        Exit Sub
                    End If
                End If

                If MsgBox("Do you want to UN-POST this DOCUMENT?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, Text) = MsgBoxResult.Yes Then
                    Cursor = Cursors.WaitCursor
                    Application.DoEvents()
                    CheckBoxPosted.Checked = False
                    ' EndEdit commits pending edits in the binding source before Update writes the
                    ' table. A failed save puts the box back.
                    Try
                        myBindingSourceLoan.EndEdit()
                        Me.myAdapterLoan.Update(Me.myDataSetLoan.Tables(0))
                    Catch
                        CheckBoxPosted.Checked = True
                        Throw
                    End Try
                    ' RefreshLoan re-reads the now unposted row and reapplies enable or disable
                    ' from the unchecked box.
                    TableLayout_Enable()
                    RefreshLoan()
                    MsgBox("UN-Post successful.", MsgBoxStyle.Information, Text)
                End If
            Else
                If MsgBox("Do you want to POST this DOCUMENT?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, Text) = MsgBoxResult.Yes Then
                    Cursor = Cursors.WaitCursor
                    Application.DoEvents()
                    ' Posting needs schedule rows with pay_order above 0. Exit Try skips to
                    ' Finally, which restores the cursor.
                    If Check_AmortizationExist() = False Then
                        MsgBox("No Amortization. Please create it first!.", MsgBoxStyle.Information, Text)
                        Exit Try
                    End If
                    ' Posting clears the released flag, so its prior value is kept to restore it
                    ' if the save fails.
                    Dim wasReleased As Boolean = CheckBoxReleased.Checked
                    CheckBoxPosted.Checked = True
                    CheckBoxReleased.Checked = False
                    ' The screen refreshes and locks only when the save reports success; otherwise
                    ' both boxes go back to what they showed.
                    If SaveDataTable() = True Then
                        ' Because the posted box is now checked, RefreshLoan already calls
                        ' TableLayout_Disable before the explicit call below.
                        RefreshLoan()
                        TableLayout_Disable()
                        Cursor = Cursors.Default 'Change the cursor to default style.
                        MsgBox("Post successful.", MsgBoxStyle.Information, Text)
                    Else
                        CheckBoxPosted.Checked = False
                        CheckBoxReleased.Checked = wasReleased
                    End If
                End If
            End If
        Catch myerror As Exception
            MsgBox(myerror.Message)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ' CancelTran: as in frmLoanApplication_Restructure2 (frmLoanApplication_Restructure2.DecliningAmortization.vb)
    Private Sub CancelTran()
        ' Non-admins get no response at all. A posted document can be neither cancelled nor
        ' un-cancelled.
        If gbAdminStatus = True Then

            If CheckBoxPosted.Checked = True Then
                Exit Sub

            End If
            Try

                If CheckBoxCancelled.Checked = True Then
                    If MsgBox("Do you want to UN-CANCEL this document?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                        ' The box is set before SaveDataTable so the saved row carries the new
                        ' state.
                        CheckBoxCancelled.Checked = False
                        ' If SaveDataTable returns False, the checkbox goes back to its stored state.
                        If SaveDataTable() = True Then
                            Me.Cursor = Cursors.Default
                            MsgBox("UN-Cancel successful.", MsgBoxStyle.Information, Me.Text)
                        Else
                            CheckBoxCancelled.Checked = True
                        End If

                    End If


                Else

                    If MsgBox("Do you want to CANCEL this DOCUMENT?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                        Me.Cursor = Cursors.WaitCursor
                        Application.DoEvents()
                        ' Cancelling sets the wait cursor first; Finally always restores the
                        ' default cursor.
                        CheckBoxCancelled.Checked = True
                        If SaveDataTable() = True Then
                            Me.Cursor = Cursors.Default
                            MsgBox("Cancel successful.", MsgBoxStyle.Information, Me.Text)
                        Else
                            CheckBoxCancelled.Checked = False
                        End If

                    End If
                End If

            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ' ReleaseLoan: as in frmLoanApplication_Restructure2 (frmLoanApplication_Restructure2.DecliningAmortization.vb)
    Private Sub ReleaseLoan()

        ' Posted documents cannot change release status; no admin check applies here.
        If CheckBoxPosted.Checked = True Then
            Exit Sub

        End If
        Try
            ' The released box decides the direction: checked means un-release, unchecked means
            ' release.
            If CheckBoxReleased.Checked = True Then
                If MsgBox("Do you want to UN-RELEASED this document?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    CheckBoxReleased.Checked = False
                    If SaveDataTable() = True Then
                        Me.Cursor = Cursors.Default
                        MsgBox("UN-RELEASED successful.", MsgBoxStyle.Information, Me.Text)
                    End If

                End If


            Else

                If MsgBox("Do you want to RELEASED this DOCUMENT?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    Me.Cursor = Cursors.WaitCursor
                    Application.DoEvents()

                    CheckBoxReleased.Checked = True
                    If SaveDataTable() = True Then
                        Me.Cursor = Cursors.Default
                        MsgBox("RELEASED successful.", MsgBoxStyle.Information, Me.Text)
                    End If

                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ' TableLayout_Disable: as in frmLoanApplication_Restructure2 (frmLoanApplication_Restructure2.CoMakersAndRefresh.vb)
    Private Sub TableLayout_Disable()
        ButtonSelectClient.Enabled = False
        BindingNavigatorComaker.Enabled = False
        ButtonSave.Enabled = False
        ButtonDelete.Enabled = False
        ButtonSearch.Enabled = True
        ButtonCalculateAmort.Enabled = False
        ButtonRefresh.Enabled = False
    End Sub


    ''' <summary>
    ''' Shows the totals of the schedule on the Amortization tab: principal, interest, service fee
    ''' and amount of all rows (the opening row, pay_order 0, carries zeros).
    ''' </summary>
    Private Sub RefreshTotals_Amortization()
        Dim Total_Principal As Double = 0
        Dim Total_Interest As Double = 0
        Dim Total_Service As Double = 0
        Dim Total_Amort As Double = 0
        If myDataSetAmortization.Tables.Count > 0 Then
            For Each row As DataRow In myDataSetAmortization.Tables(0).Rows
                ' Deleted rows are skipped because reading fields of a Deleted DataRow throws.
                If row.RowState = DataRowState.Deleted Then Continue For
                ' Each column is checked with Columns.Contains, so a query without one of them
                ' leaves that total at zero instead of throwing.
                If row.Table.Columns.Contains("principal") AndAlso Not IsDBNull(row("principal")) Then Total_Principal += CDbl(row("principal"))
                If row.Table.Columns.Contains("interest") AndAlso Not IsDBNull(row("interest")) Then Total_Interest += CDbl(row("interest"))
                If row.Table.Columns.Contains("service") AndAlso Not IsDBNull(row("service")) Then Total_Service += CDbl(row("service"))
                If row.Table.Columns.Contains("amount") AndAlso Not IsDBNull(row("amount")) Then Total_Amort += CDbl(row("amount"))
            Next
        End If
        ' Totals are rounded, then formatted to two decimals; three rows of 333.333 sum to 999.999
        ' and show as 1,000.00.
        TextBoxTotalPrincipal.Text = FormatNumber(Math.Round(Total_Principal, 2), 2)
        TextBoxTotalInterest.Text = FormatNumber(Math.Round(Total_Interest, 2), 2)
        TextBoxTotalService.Text = FormatNumber(Math.Round(Total_Service, 2), 2)
        TextBoxTotalAmort.Text = FormatNumber(Math.Round(Total_Amort, 2), 2)
    End Sub


    ''' <summary>
    ''' Totals of the Net Proceeds lines: debit (the principal and debit charges) less credit (the
    ''' charges taken from the loan) is the net proceeds released to the client.
    ''' </summary>
    Private Sub RefreshTotals()
        Dim Total_Debit As Double = 0
        Dim Total_Credit As Double = 0
        If myDataSetTranDet.Tables.Count > 0 Then
            For Each row As DataRow In myDataSetTranDet.Tables(0).Rows
                ' Deleted rows are skipped for the same reason as in the amortization totals.
                If row.RowState = DataRowState.Deleted Then Continue For
                If Not IsDBNull(row("debit")) Then Total_Debit += CDbl(row("debit"))
                If Not IsDBNull(row("credit")) Then Total_Credit += CDbl(row("credit"))
            Next
        End If
        ' Both totals are rounded before subtracting, so the net always equals the two shown
        ' totals; debit 10,000 less credit 450 shows 9,550.00.
        Total_Debit = Math.Round(Total_Debit, 2)
        Total_Credit = Math.Round(Total_Credit, 2)
        TextBoxTotalDebit.Text = FormatNumber(Total_Debit, 2)
        TextBoxTotalCredit.Text = FormatNumber(Total_Credit, 2)
        TextBoxNetProceeds.Text = FormatNumber(Total_Debit - Total_Credit, 2)
    End Sub


    ''' <summary>
    ''' The amount debited to the loan account on the Net Proceeds tab: the loan amount, plus the
    ''' add-on interest when interest is added on (the interest charge is then credited, so the
    ''' client still receives the loan amount less the other charges).
    ''' </summary>
    Private Function ComputePrincipalAmount() As Double
        Dim principal As Double = 0
        ' The stored loan_amount wins; the text box is used only when there is no loan row or the
        ' column is null.
        If myDataSetLoan.Tables.Count > 0 AndAlso myDataSetLoan.Tables(0).Rows.Count > 0 AndAlso Not IsDBNull(myDataSetLoan.Tables(0).Rows(0)("loan_amount")) Then
            principal = CDbl(myDataSetLoan.Tables(0).Rows(0)("loan_amount"))
        ElseIf IsNumeric(TextBoxLoanAmount.Text) Then
            principal = CDbl(TextBoxLoanAmount.Text)
        End If
        ' Interest is added only for add-on loans not on diminishing balance.
        ' Compute_TotalInterest reads the text boxes, so 10,000 at 2% per month for 6 months gives
        ' 10,000 + 1,200 = 11,200.
        If RadioButtonAddOn1.Checked AndAlso Not RadioButtonDiminishing.Checked Then
            principal += Compute_TotalInterest()
        End If
        Return Math.Round(principal, 2)
    End Function

    ' Add_CreditAccount_NetProceed: as in frmLoanApplication_Restructure2 (frmLoanApplication_Restructure2.CoMakersAndRefresh.vb)
    Private Sub Add_CreditAccount_NetProceed()
        Try
            ' Non-admins need AddRight; otherwise the method returns without a message.
            If gbAdminStatus = False Then
                If AddRight = False Then
                    Exit Sub
                End If
            End If
            ' A new line needs the loan's id, so an unsaved loan cannot take one.
            If Loan_ID <= 0 Then
                MsgBox("Please save loan first.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, Me.Text)
                Exit Sub
            End If
            If fSelectAccountRegister.ShowDialog() = DialogResult.OK Then

                Application.DoEvents()
                ' The new line takes account and client data from the dialog's return properties,
                ' with all four amounts at zero.
                Dim patientRow As DataRow = myDataSetTranDet.Tables(0).NewRow
                patientRow("idloan") = Loan_ID
                patientRow("doc_num_ar") = fSelectAccountRegister.doc_num_return
                patientRow("idaccount_register") = fSelectAccountRegister.idaccount_register_return
                patientRow("idclient") = fSelectAccountRegister.idclient_return
                patientRow("client_code") = fSelectAccountRegister.client_code_return
                patientRow("account_name") = fSelectAccountRegister.client_name_return
                patientRow("idgl4") = fSelectAccountRegister.Idgl4_return
                patientRow("gl4_name") = fSelectAccountRegister.gl4_name_return
                patientRow("debit") = 0
                patientRow("credit") = 0
                patientRow("debit2") = 0
                patientRow("credit2") = 0
                myDataSetTranDet.Tables(0).Rows.Add(patientRow)
                myBindingSourceTranDet.EndEdit()
                ' The row is written to the database at once, before the user enters an amount.
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                ' Moves to the new last row and puts the cell on credit, so the user types the
                ' credit amount there.
                myBindingSourceTranDet.MoveLast()
                dgvTranDet.CurrentCell = dgvTranDet.Item("credit", dgvTranDet.CurrentRow.Index)

                dgvTranDet.Focus()
                ' Reloads the lines from the database for this loan.
                FillData_TranDet(Loan_ID)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub


    ''' <summary>True when the loan already has a schedule (rows in amort).</summary>
    Private Function Check_AmortizationExist() As Boolean
        ' pay_order > 0 leaves out the opening row, so a schedule holding only that row counts as
        ' none. myConn must already be open.
        Dim cmd As New MySqlCommand("SELECT COUNT(*) FROM amort WHERE idloan=@idloan AND pay_order > 0", myConn)
        cmd.Parameters.AddWithValue("@idloan", Loan_ID)
        Return CInt(cmd.ExecuteScalar()) > 0
    End Function


    ''' <summary>
    ''' Add-on interest of the whole loan: amount x rate x term. The rate is per year when the loan
    ''' type's interest is "YEAR" (MONTH terms count as months / 12 of a year, DAY terms over a
    ''' 360-day year, as in the amortization routines), else per term unit.
    ''' </summary>
    Private Function Compute_TotalInterest() As Double
        Dim loan As Double = 0
        Dim rate As Double = 0
        Dim terms As Double = 0
        ' Non-numeric text counts as zero, which makes the result zero.
        If IsNumeric(TextBoxLoanAmount.Text) Then loan = CDbl(TextBoxLoanAmount.Text)
        If IsNumeric(TextBoxInterestRate.Text) Then rate = CDbl(TextBoxInterestRate.Text) / 100
        If IsNumeric(TextBoxTerms.Text) Then terms = CDbl(TextBoxTerms.Text)
        ' With YEAR interest, terms become years: 12% for 18 months is 10,000 x 0.12 x 1.5 =
        ' 1,800, and 90 days is 90 / 360 = 0.25 year, giving 300. Other interest types use the
        ' terms as entered.
        If interest_type = "YEAR" Then
            Select Case terms_type
                Case "MONTH"
                    terms = terms / 12
                Case "DAY"
                    terms = terms / 360
            End Select
        End If
        Return Math.Round(loan * rate * terms, 2)
    End Function


    ''' <summary>
    ''' The bank-wide (diminishing balance) amortization shown beside the loan: the level payment
    ''' that pays off the loan at the periodic rate over the number of payments.
    ''' </summary>
    Private Sub CalculateBankWide()
        Try
            Dim loan As Double = 0
            Dim rate As Double = 0
            Dim n As Double = 0
            If IsNumeric(TextBoxLoanAmount.Text) Then loan = CDbl(TextBoxLoanAmount.Text)
            If IsNumeric(TextBoxInterestRate.Text) Then rate = CDbl(TextBoxInterestRate.Text) / 100
            If IsNumeric(TextBoxNumberPayment.Text) Then n = CDbl(TextBoxNumberPayment.Text)
            ' Only a YEAR rate with MONTH terms is divided into a monthly rate; other combinations
            ' use the rate as entered.
            If interest_type = "YEAR" And terms_type = "MONTH" Then rate = rate / 12
            Dim payment As Double = 0
            ' With no payments the result stays 0.00.
            If n > 0 Then
                ' A zero rate uses an even split, loan / n, instead of the annuity formula.
                If rate = 0 Then
                    payment = loan / n
                Else
                    ' The loan is passed as negative so Pmt returns a positive payment: 10,000 at
                    ' 12% a year over 12 monthly payments uses rate 0.01 and gives 888.49.
                    payment = Pmt(rate, n, -loan)
                End If
            End If
            TextBoxBankWide.Text = FormatNumber(Math.Round(payment, 2), 2)
        Catch ex As Exception
            ' Any calculation error shows 0.00 instead of an error message.
            TextBoxBankWide.Text = FormatNumber(0, 2)
        End Try
    End Sub

End Class
