' Handles the post-dated check (PDC) part of the straight-loan form and the live number formatting
' of its loan amount, interest rate and service fee boxes. Create PDC and Add Check each turn
' amortization rows into PDC rows, one check per schedule row, with a check number that rises by
' one per check. They save the rows through myAdapterPDC, then reload the grid with FillData_PDC
' and call RefreshTotals. Bank changes made on the grid go through the fSelectBankPDC dialog and
' are written back straight away. The numeric boxes share the decimal_point flag: the service-fee
' KeyPress handler sets it, and each TextChanged handler reads it to decide whether to reformat
' while the user types.
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient

Partial Public Class frmLoanApplicationStraight_CMDM
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' The guards run in order: rights, saved loan, not posted, schedule present, bank fields filled,
  ''' count numeric, count within the schedule, count not zero. Each failing guard returns before
  ''' any database work. Example: a schedule of 13 rows, an opening balance plus 12 payments, allows
  ''' at most 12 checks.
  ''' </summary>
  Private Sub ButtonCreatePDC_Click(sender As System.Object, e As System.EventArgs) Handles ButtonCreatePDC.Click
    ' With Boolean operands VB's And is a logical and, so the user is turned away only when both
    ' flags are false. Either admin status or the add right is enough.
    If (Not gbAdminStatus And Not AddRight) Then Exit Sub
    If Loan_ID <= 0 Then
      MsgBox("Please create loan first.", MsgBoxStyle.Information, Text)
      Exit Sub
    End If
    ' The button does nothing and shows no message once the loan is posted.
    If CheckBoxPosted.Checked Then Exit Sub
    If myDataSetAmortization.Tables(0).Rows.Count <= 0 Then
      MsgBox("No Amortization. Please calculate it first.", MsgBoxStyle.Information, Text)
      Exit Sub
    End If
    If TextBoxCheckNumberPDC.Text = "" Or TextBoxBankAccount.Text = "" Or TextBoxBankName.Text = "" Then
      MsgBox("Please complete all parameters. ", MsgBoxStyle.Information, Text)
      Exit Sub
    End If
    If Not IsNumeric(TextBoxNumberCheckToIssue.Text) Then
      MsgBox("Invalid number of checks. ", MsgBoxStyle.Information, Text)
      Exit Sub
    End If
    ' Row 0 of the schedule is the opening balance; the checks pay the rows after it.
    If myDataSetAmortization.Tables(0).Rows.Count - 1 < CDbl(TextBoxNumberCheckToIssue.Text) Then
      MsgBox("Number of checks is more than amortization. ", MsgBoxStyle.Information, Text)
      Exit Sub
    End If
    ' IsNumeric has already rejected an empty box, so this guard catches a zero count such as "0"
    ' or "0.0".
    If CDbl(TextBoxNumberCheckToIssue.Text) = 0 Or TextBoxNumberCheckToIssue.Text = "" Then
      MsgBox("Invalid number of checks. ", MsgBoxStyle.Information, Text)
      Exit Sub
    End If

    ' Declared before Try so the Catch can see it. It stays Nothing when the user answers No or
    ' BeginTransaction fails, and the Catch then skips Rollback.
    Dim myTransaction As MySqlTransaction = Nothing
    Try
      If MsgBox("Create PDC. Continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Text) = MsgBoxResult.No Then
        Exit Sub
      End If
      Dim mySqlCommand As New MySqlCommand()
      mySqlCommand.Connection = myConn
      ' myConn must already be open for BeginTransaction to succeed.
      myTransaction = myConn.BeginTransaction()
      mySqlCommand.Transaction = myTransaction
      ' Removes every stored check for this loan before the new set is built, so Create PDC
      ' replaces the checks instead of adding to them. This delete runs in one transaction with
      ' the Update further down, so both are kept or neither is.
      mySqlCommand.CommandText = "DELETE FROM pdc WHERE idloan=@idloan"
      mySqlCommand.Parameters.AddWithValue("@idloan", Loan_ID)
      mySqlCommand.ExecuteNonQuery()
      ' Only the delete uses this command; the new rows are inserted through myAdapterPDC below.
      mySqlCommand.Dispose()

      With myDataSetAmortization.Tables(0)
        If .Rows.Count > 0 Then
          ' DataTable.Clear removes the old rows without marking them Deleted, so Update issues no
          ' deletes for them. The server rows were already removed by the delete above, and after
          ' this step every row in the table is a new Added row.
          myDataSetPDC.Tables(0).Clear()
          Dim bank_account As String = Trim(TextBoxBankAccount.Text)
          ' This is the first check's number; each later check takes the next number. Example: a
          ' start of 1001 and 3 checks gives 1001, 1002 and 1003.
          Dim check_number As Integer = CInt(Trim(TextBoxCheckNumberPDC.Text))
          Dim idbank As String = IDBankPDC

          Dim number_check_to_issue As Integer = 0
          ' CDbl then CInt rounds a fractional count to the nearest integer using banker's
          ' rounding, e.g. 2.5 becomes 2 and 3.5 becomes 4.
          number_check_to_issue = CInt(CDbl(TextBoxNumberCheckToIssue.Text))

          ' counter starts at 1 so the opening-balance row is skipped, and check k takes schedule
          ' row k.
          For counter As Integer = 1 To number_check_to_issue
            Dim pay_no As String = ""
            Dim check_date As String = ""
            Dim check_amount As Double = 0
            Dim check_amount_pricipal As Double = 0
            Dim check_amount_interest As Double = 0

            ' These are implicit conversions from the row items. A DBNull in any of these columns
            ' throws, which sends control to the Catch and rolls back the delete.
            pay_no = .Rows(counter).Item("pay_order")
            check_date = .Rows(counter).Item("date_payment")
            check_amount = .Rows(counter).Item("amount")
            check_amount_pricipal = .Rows(counter).Item("principal")
            check_amount_interest = .Rows(counter).Item("interest")

            With myDataSetPDC.Tables(0)
              Dim myDataRow As DataRow = .NewRow
              myDataRow("pay_no") = pay_no
              myDataRow("idbank") = idbank
              myDataRow("bank_account") = bank_account
              myDataRow("check_date") = check_date
              myDataRow("check_number") = check_number
              myDataRow("check_amount") = check_amount
              myDataRow("principal") = check_amount_pricipal
              myDataRow("interest") = check_amount_interest
              ' The service fee starts at zero, so check_amount equals the schedule amount.
              ' CellEndEdit later recomputes the amount when a cell in the row is edited.
              myDataRow("service_fee") = "0.00"
              myDataRow("idloan") = Loan_ID
              .Rows.Add(myDataRow)
            End With
            check_number = check_number + 1
          Next
          ' Validate and EndEdit push any pending grid edit into the table before Update sends the
          ' added rows to the database.
          Validate()
          myBindingSourcePDC.EndEdit()
          myAdapterPDC.Update(myDataSetPDC.Tables(0))
          myTransaction.Commit()
          ' Cleared after Commit so that, if a later step throws, the Catch does not call Rollback
          ' on a finished transaction.
          myTransaction = Nothing
          ' Reloads from the database so the grid shows stored values, such as bankname, that the
          ' built rows do not set.
          FillData_PDC()
          RefreshTotals()
        End If
      End With
    Catch ex As Exception
      If myTransaction IsNot Nothing Then myTransaction.Rollback()
      MsgBox(ex.Message)
    End Try

  End Sub

  ''' <summary>
  ''' Stores the chosen bank's id in IDBankPDC, which both check-building buttons copy into every
  ''' new check. It also fills TextBoxBankName, which both buttons require to be non-empty.
  ''' </summary>
  Private Sub ButtonSelectBank_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSelectBank.Click
    Try
      If fSelectBankPDC.ShowDialog() = Windows.Forms.DialogResult.OK Then
        Application.DoEvents()
        IDBankPDC = fSelectBankPDC.Idbank_return
        TextBoxBankName.Text = fSelectBankPDC.bankname_return
      End If
    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
  End Sub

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
  ''' Lets through digits, backspace (8) and the period (46), with at most one period. Char.IsNumber
  ''' also accepts other Unicode numeric characters. When the loan is posted the handler returns
  ''' before any filtering.
  ''' </summary>
  Private Sub TextBoxCheckNumberPDC_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxCheckNumberPDC.KeyPress
    If CheckBoxPosted.Checked Then Exit Sub
    If (Not (Char.IsNumber(e.KeyChar))) And (Not (Asc(e.KeyChar) = 8)) And (Not (Asc(e.KeyChar) = 46)) Then
      e.KeyChar = ChrW(0)
    End If
    If Asc(e.KeyChar) = 46 Then
      'allow only 1 decimal point
      If InStr(TextBoxCheckNumberPDC.Text, ".", CompareMethod.Text) <> 0 Then
        e.KeyChar = ChrW(0)
      End If
    End If
  End Sub

  ''' <summary>
  ''' Recomputes the current row's check_amount as principal plus interest plus service_fee, each
  ''' rounded to two places, with DBNull counted as zero. Example: principal 833.333 becomes 833.33,
  ''' and with interest 125.00 and fee 50.00 the amount is 1008.33.
  ''' </summary>
  Private Sub DataGridViewPDC_CellEndEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewPDC.CellEndEdit
    With DataGridViewPDC
      Dim total_check As Double = 0
      Dim amount_principal As Double = 0
      Dim amount_interest As Double = 0
      Dim amount_service_fee As Double = 0

      amount_principal = Math.Round(If(IsDBNull(.CurrentRow.Cells("principal").Value), 0, .CurrentRow.Cells("principal").Value), 2)
      amount_interest = Math.Round(If(IsDBNull(.CurrentRow.Cells("interest").Value), 0, .CurrentRow.Cells("interest").Value), 2)
      amount_service_fee = Math.Round(If(IsDBNull(.CurrentRow.Cells("service_fee").Value), 0, .CurrentRow.Cells("service_fee").Value), 2)
      total_check = Math.Round(total_check + amount_service_fee, 2)

      .CurrentRow.Cells("check_amount").Value = amount_principal + amount_interest + amount_service_fee
    End With
  End Sub

  ''' <summary>
  ''' Double-clicking the bankname cell of the current row opens the bank picker and saves the
  ''' choice at once. Other cells, and posted loans, are ignored.
  ''' </summary>
  Private Sub DataGridViewPDC_DoubleClick(sender As Object, e As System.EventArgs) Handles DataGridViewPDC.DoubleClick
    If CheckBoxPosted.Checked Then Exit Sub
    With DataGridViewPDC.CurrentRow
      If .Cells("bankname").Selected Then
        If fSelectBankPDC.ShowDialog() = Windows.Forms.DialogResult.OK Then
          Application.DoEvents()
          With myDataSetPDC.Tables(0)
            ' The selected row's own DataRow, whether the grid is sorted or not.
            CType(myBindingSourcePDC.Current, DataRowView).Row.Item("idbank") = fSelectBankPDC.Idbank_return
            CType(myBindingSourcePDC.Current, DataRowView).Row.Item("bankname") = fSelectBankPDC.bankname_return
          End With
          Validate()
          myBindingSourcePDC.EndEdit()
          ' Update sends every pending change in the table, not just this row's new bank.
          myAdapterPDC.Update(myDataSetPDC.Tables(0))
        End If
      End If
    End With
  End Sub

  ''' <summary>
  ''' The grid reuses one TextBox editing control across cells, so the handler is removed first and
  ''' added back only for service_fee or check_amount. Without the removal, handlers would pile up
  ''' on the control and other columns would keep the decimal filter. Removing a handler that is not
  ''' attached does nothing.
  ''' </summary>
  Private Sub DataGridViewPDC_EditingControlShowing(sender As System.Object, e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridViewPDC.EditingControlShowing
    If TypeOf e.Control Is TextBox Then
      Dim tb As TextBox
      tb = CType(e.Control, TextBox)
      RemoveHandler tb.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress

      With DataGridViewPDC
        If .CurrentRow.Cells("service_fee").Selected Or .CurrentRow.Cells("check_amount").Selected Then
          AddHandler tb.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
        End If
      End With
    End If
  End Sub

  ''' <summary>
  ''' Enter on the bankname cell does the same pick-and-save as a double-click. While the loan is
  ''' not posted, every Return has its key press suppressed, whichever cell is selected.
  ''' </summary>
  Private Sub DataGridViewPDC_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles DataGridViewPDC.KeyDown
    If CheckBoxPosted.Checked Then Exit Sub
    Select Case e.KeyCode
      Case Keys.Return
        With DataGridViewPDC.CurrentRow
          If .Cells("bankname").Selected Then
            If fSelectBankPDC.ShowDialog() = Windows.Forms.DialogResult.OK Then
              Application.DoEvents()
              With myDataSetPDC.Tables(0)
                CType(myBindingSourcePDC.Current, DataRowView).Row.Item("idbank") = fSelectBankPDC.Idbank_return
                CType(myBindingSourcePDC.Current, DataRowView).Row.Item("bankname") = fSelectBankPDC.bankname_return
              End With
              Validate()
              myBindingSourcePDC.EndEdit()
              myAdapterPDC.Update(myDataSetPDC.Tables(0))
            End If
          End If
        End With
        e.SuppressKeyPress = True
    End Select
  End Sub

  ''' <summary>
  ''' Appends checks after the existing ones instead of replacing them. It uses the same guards as
  ''' Create PDC, but the count limit also counts the checks already in the table. Example: 13
  ''' schedule rows and 5 existing checks allow up to 7 more, and these take schedule rows 6 to 12.
  ''' </summary>
  Private Sub ButtonAddCheck_Click(sender As System.Object, e As System.EventArgs) Handles ButtonAddCheck.Click
    If (Not gbAdminStatus And Not AddRight) Then Exit Sub
    If Loan_ID <= 0 Then
      MsgBox("Please create loan first.", MsgBoxStyle.Information, Text)
      Exit Sub
    End If
    If CheckBoxPosted.Checked Then Exit Sub
    If myDataSetAmortization.Tables(0).Rows.Count <= 0 Then
      MsgBox("No Amortization. Please calculate it first.", MsgBoxStyle.Information, Text)
      Exit Sub
    End If
    If TextBoxCheckNumberPDC.Text = "" Or TextBoxBankAccount.Text = "" Or TextBoxBankName.Text = "" Then
      MsgBox("Please complete all parameters. ", MsgBoxStyle.Information, Text)
      Exit Sub
    End If
    If Not IsNumeric(TextBoxNumberCheckToIssue.Text) Then
      MsgBox("Invalid number of checks. ", MsgBoxStyle.Information, Text)
      Exit Sub
    End If
    ' Row 0 of the schedule is the opening balance; the new checks pay the rows after the
    ' existing checks.
    If myDataSetAmortization.Tables(0).Rows.Count - 1 < myDataSetPDC.Tables(0).Rows.Count + CDbl(TextBoxNumberCheckToIssue.Text) Then
      MsgBox("Number of checks is more than amortization. ", MsgBoxStyle.Information, Text)
      Exit Sub
    End If
    If CDbl(TextBoxNumberCheckToIssue.Text) = 0 Or TextBoxNumberCheckToIssue.Text = "" Then
      MsgBox("Invalid number of checks. ", MsgBoxStyle.Information, Text)
      Exit Sub
    End If

    Try
      If MsgBox("Issue additional checks. Continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Text) = MsgBoxResult.No Then
        Exit Sub
      End If
      ' The first schedule row used is count_existing_checks + 1, so the new checks continue where
      ' the loaded ones stop.
      Dim count_existing_checks As Integer = 0
      With myDataSetPDC.Tables(0)
        count_existing_checks = .Rows.Count
      End With

      With myDataSetAmortization.Tables(0)
        If .Rows.Count > 0 Then
          Dim bank_account As String = Trim(TextBoxBankAccount.Text)
          ' Numbering starts from the text box value, not from the last existing check, so the
          ' user must enter the next free number.
          Dim check_number As Integer = CInt(Trim(TextBoxCheckNumberPDC.Text))
          Dim idbank As String = IDBankPDC

          Dim number_check_to_issue As Integer = 0
          number_check_to_issue = CInt(CDbl(TextBoxNumberCheckToIssue.Text))

          Dim loan_number_of_check As Integer = 0
          loan_number_of_check = count_existing_checks + number_check_to_issue

          For counter As Integer = count_existing_checks + 1 To loan_number_of_check
            Dim pay_no As String = ""
            Dim check_date As String = ""
            Dim check_amount As Double = 0
            Dim check_amount_pricipal As Double = 0
            Dim check_amount_interest As Double = 0

            pay_no = .Rows(counter).Item("pay_order")
            check_date = .Rows(counter).Item("date_payment")
            check_amount = .Rows(counter).Item("amount")
            check_amount_pricipal = .Rows(counter).Item("principal")
            check_amount_interest = .Rows(counter).Item("interest")

            With myDataSetPDC.Tables(0)
              Dim myDataRow As DataRow = .NewRow
              myDataRow("pay_no") = pay_no
              myDataRow("idbank") = idbank
              myDataRow("bank_account") = bank_account
              myDataRow("check_date") = check_date
              myDataRow("check_number") = check_number
              myDataRow("check_amount") = check_amount
              myDataRow("principal") = check_amount_pricipal
              myDataRow("interest") = check_amount_interest
              myDataRow("service_fee") = "0.00"
              myDataRow("idloan") = Loan_ID
              .Rows.Add(myDataRow)
            End With
            check_number = check_number + 1
          Next
          ' The existing rows are still Unchanged in the table, so Update inserts only the newly
          ' added rows.
          Validate()
          myBindingSourcePDC.EndEdit()
          myAdapterPDC.Update(myDataSetPDC.Tables(0))
          FillData_PDC()
          RefreshTotals()
        End If
      End With
    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
  End Sub

  ''' <summary>
  ''' When the box loses focus, a numeric rate is rewritten with four decimals, a leading zero and
  ''' parentheses for negatives. Example: 0.5 becomes 0.5000.
  ''' </summary>
  Private Sub TextBoxServiceFeeRate_LostFocus(sender As Object, e As System.EventArgs) Handles TextBoxServiceFeeRate.LostFocus
    If IsNumeric(TextBoxServiceFeeRate.Text) Then
      TextBoxServiceFeeRate.Text = FormatNumber(CDbl(TextBoxServiceFeeRate.Text), 4, TriState.True, TriState.True, TriState.UseDefault)
    End If
  End Sub

  ''' <summary>
  ''' While decimal_point is False, each change reformats the whole text to four decimals and puts
  ''' the caret just before the period, so new digits go into the whole part. Example: typing 5 into
  ''' an empty box gives 5.0000 with the caret at 6 - 5 = 1, right after the 5. decimal_point is set
  ''' in this file by TextBoxServiceFeeFixAmt_KeyPress.
  ''' </summary>
  Private Sub TextBoxServiceFeeRate_TextChanged(sender As Object, e As System.EventArgs) Handles TextBoxServiceFeeRate.TextChanged
    'Formats the TextBox while you type
    Try
      If Len(TextBoxServiceFeeRate.Text) > 0 Then
        If Not decimal_point Then
          Dim intPosition As Integer

          intPosition = 4
          TextBoxServiceFeeRate.Text = FormatNumber(CDbl(TextBoxServiceFeeRate.Text), intPosition, TriState.True, TriState.True, TriState.UseDefault)
          TextBoxServiceFeeRate.SelectionStart = TextBoxServiceFeeRate.Text.Length - (intPosition + 1)
          TextBoxServiceFeeRate.SelectionLength = 0
        End If
      End If
    Catch ex As Exception
      MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
    End Try
  End Sub

  ''' <summary>
  ''' Sets the fixed service fee to loan amount × rate / 100, rounded to two places. Example: a loan
  ''' of 50,000.00 at 2.5000 gives 50000 × 0.025 = 1,250.00. A blank or non-numeric box makes CDbl
  ''' throw; the error is shown and validation is not cancelled.
  ''' </summary>
  Private Sub TextBoxServiceFeeRate_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextBoxServiceFeeRate.Validating
    Try
      Dim amount As Double
      Dim total_amount As Double = 0
      Dim total_interest_rate As Double = 0
      total_interest_rate = CDbl(TextBoxServiceFeeRate.Text) / 100
      amount = CDbl(TextBoxLoanAmount.Text)
      total_amount = Math.Round(amount * total_interest_rate, 2)
      TextBoxServiceFeeFixAmt.Text = FormatNumber(total_amount, 2, TriState.True, TriState.True, TriState.UseDefault)
    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
  End Sub

  Private Sub TextBoxLoanAmount_LostFocus(sender As Object, e As System.EventArgs) Handles TextBoxLoanAmount.LostFocus
    If IsNumeric(TextBoxLoanAmount.Text) Then
      TextBoxLoanAmount.Text = FormatNumber(CDbl(TextBoxLoanAmount.Text), 2, TriState.True, TriState.True, TriState.UseDefault)
    End If
  End Sub

  ''' <summary>
  ''' Same reformat-while-typing as the rate box, but with two decimals, so the caret lands three
  ''' characters from the end, just before ".00". It reads the same shared decimal_point flag.
  ''' </summary>
  Private Sub TextBoxLoanAmount_TextChanged(sender As Object, e As System.EventArgs) Handles TextBoxLoanAmount.TextChanged
    Try
      If Len(TextBoxLoanAmount.Text) > 0 Then
        If Not decimal_point Then
          Dim intPosition As Integer

          intPosition = 2
          TextBoxLoanAmount.Text = FormatNumber(CDbl(TextBoxLoanAmount.Text), intPosition, TriState.True, TriState.True, TriState.UseDefault)
          TextBoxLoanAmount.SelectionStart = TextBoxLoanAmount.Text.Length - (intPosition + 1)
          TextBoxLoanAmount.SelectionLength = 0
        End If
      End If
    Catch ex As Exception
      MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
    End Try
  End Sub

  ''' <summary>
  ''' Cancelling keeps focus in the box until it has some text; non-numeric text still passes.
  ''' </summary>
  Private Sub TextBoxLoanAmount_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextBoxLoanAmount.Validating
    If TextBoxLoanAmount.Text = "" Then
      e.Cancel = True
    End If
  End Sub

  Private Sub TextBoxInterestRate_LostFocus(sender As Object, e As System.EventArgs) Handles TextBoxInterestRate.LostFocus
    If IsNumeric(TextBoxInterestRate.Text) Then
      TextBoxInterestRate.Text = FormatNumber(CDbl(TextBoxInterestRate.Text), 4, TriState.True, TriState.True, TriState.UseDefault)
    End If
  End Sub

  ''' <summary>
  ''' Same four-decimal reformat as the service-fee rate box, with the caret placed five characters
  ''' from the end.
  ''' </summary>
  Private Sub TextBoxInterestRate_TextChanged(sender As Object, e As System.EventArgs) Handles TextBoxInterestRate.TextChanged
    Try
      If Len(TextBoxInterestRate.Text) > 0 Then
        If Not decimal_point Then
          Dim intPosition As Integer

          intPosition = 4
          TextBoxInterestRate.Text = FormatNumber(CDbl(TextBoxInterestRate.Text), intPosition, TriState.True, TriState.True, TriState.UseDefault)
          TextBoxInterestRate.SelectionStart = TextBoxInterestRate.Text.Length - (intPosition + 1)
          TextBoxInterestRate.SelectionLength = 0
        End If
      End If
    Catch ex As Exception
      MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
    End Try
  End Sub

  Private Sub TextBoxInterestRate_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextBoxInterestRate.Validating
    If TextBoxInterestRate.Text = "" Then
      e.Cancel = True
    End If
  End Sub

  ''' <summary>
  ''' Filters keys the same way as the check-number box. It then records in decimal_point whether
  ''' the caret sits after the period, using the caret position before the key is applied. InStr is
  ''' 1-based and returns 0 when there is no period. Example: in "1,250.00" the period is at index
  ''' 6; a caret at 5 gives False, so reformatting continues, and a caret at 6 gives True, so it
  ''' stops. Text with no period always gives True.
  ''' </summary>
  Private Sub TextBoxServiceFeeFixAmt_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxServiceFeeFixAmt.KeyPress
    Try
      If (Not (Char.IsNumber(e.KeyChar))) And (Not (Asc(e.KeyChar) = 8)) And (Not (Asc(e.KeyChar) = 46)) Then
        e.KeyChar = ChrW(0)
      End If
      If Asc(e.KeyChar) = 46 Then
        'allow only 1 decimal point
        If InStr(TextBoxServiceFeeFixAmt.Text, ".", CompareMethod.Text) <> 0 Then
          e.KeyChar = ChrW(0)
        End If

        'must supply the following decimal number
        Dim max_float As Integer = 2
        'do not accept decimal point when already format
        'has a decimal point and must have a max of numbers
        'if it already is
        If TextBoxServiceFeeFixAmt.Text.Length > max_float Then
          ' Example: pressing the period in "1,250.00" selects the final "00", so the next digits
          ' typed overwrite the decimals; the period itself was already dropped above.
          TextBoxServiceFeeFixAmt.SelectionStart = TextBoxServiceFeeFixAmt.Text.Length - max_float
          TextBoxServiceFeeFixAmt.SelectionLength = max_float
        End If
      End If

      Dim index, position As Integer
      index = InStr(TextBoxServiceFeeFixAmt.Text, ".", CompareMethod.Text)
      position = TextBoxServiceFeeFixAmt.SelectionStart
      If position < index Then
        decimal_point = False
      Else
        decimal_point = True
      End If
    Catch ex As Exception
      MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
    End Try
  End Sub

  Private Sub TextBoxServiceFeeFixAmt_LostFocus(sender As Object, e As System.EventArgs) Handles TextBoxServiceFeeFixAmt.LostFocus
    If IsNumeric(TextBoxServiceFeeFixAmt.Text) Then
      TextBoxServiceFeeFixAmt.Text = FormatNumber(CDbl(TextBoxServiceFeeFixAmt.Text), 2, TriState.True, TriState.True, TriState.UseDefault)
    End If
  End Sub

  ''' <summary>
  ''' The two-decimal version of the shared reformat, with the caret ending three characters from
  ''' the end.
  ''' </summary>
  Private Sub TextBoxServiceFeeFixAmt_TextChanged(sender As Object, e As System.EventArgs) Handles TextBoxServiceFeeFixAmt.TextChanged
    Try
      If Len(TextBoxServiceFeeFixAmt.Text) > 0 Then
        If Not decimal_point Then
          Dim intPosition As Integer

          intPosition = 2
          TextBoxServiceFeeFixAmt.Text = FormatNumber(CDbl(TextBoxServiceFeeFixAmt.Text), intPosition, TriState.True, TriState.True, TriState.UseDefault)
          TextBoxServiceFeeFixAmt.SelectionStart = TextBoxServiceFeeFixAmt.Text.Length - (intPosition + 1)
          TextBoxServiceFeeFixAmt.SelectionLength = 0
        End If
      End If
    Catch ex As Exception
      MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
    End Try
  End Sub

  ''' <summary>
  ''' Blank text cancels validation, which keeps focus in the box.
  ''' </summary>
  Private Sub TextBoxServiceFeeFixAmt_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextBoxServiceFeeFixAmt.Validating
    If TextBoxServiceFeeFixAmt.Text = "" Then
      e.Cancel = True
    End If
  End Sub

End Class
