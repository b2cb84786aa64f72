' Saves the cash collection form's master, detail, check and expense tables, writes loan payment
' lines straight into trandet, and hands receipt data to the printing form with the total spelled
' out in words. SaveDataTable commits pending grid edits before pushing each dataset through its
' adapter, then gives the first detail row still lacking an idtrandet the id from GetLastID and
' saves again. PriorityLoanPayment inserts one credit line for a principal, interest or service
' fee amount and links it to the loan through Update_Trandet_Loan. SpellNumber breaks the integer
' part into three-digit groups and words each group through GetHundreds, GetTens and GetDigit.
' SearchDocument records a chosen document number in the used-numbers table unless it is already
' there.
Imports MySql.Data.MySqlClient

Partial Public Class frmTranCashCollection3
    Inherits System.Windows.Forms.Form

    'Save: Master Data and Detail
    Private Function SaveDataTable() As Boolean
        ' Stays False unless every update below completes; any exception shows a message and the
        ' function returns False.
        Dim Success As Boolean = False
        Try
            Cursor = Cursors.WaitCursor
            ' DoEvents lets the wait cursor paint before the blocking database work starts.
            Application.DoEvents()
            ' Validate runs validation for the active control so its value reaches the bound data
            ' before EndEdit.
            Validate()

            ' EndEdit moves each binding source's current row edit into its dataset; without it
            ' HasChanges could miss the row still being edited.
            myBindingSourceTran.EndEdit()
            myBindingSourceTranDet.EndEdit()
            myBindingSourceCheck.EndEdit()
            myBindingSourceExp.EndEdit()

            'Save Master Data
            If myDataSetTran.HasChanges Then
                ' Only table 0 of each dataset is saved; the adapter sends that table's inserted,
                ' changed and deleted rows.
                myAdapterTran.Update(myDataSetTran.Tables(0))
            End If

            'Save Detail Data
            If myDataSetTranDet.HasChanges Then
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                Dim rowIdx As Integer
                ' Find returns the index of the first row whose idtrandet is still DBNull after
                ' the save, or -1; only that one row gets an id here.
                rowIdx = myBindingSourceTranDet.Find("idtrandet", DBNull.Value)
                If rowIdx >= 0 Then
                    Dim newLastID As String = GetLastID()
                    ' The binding source index is used as the grid row index, so this relies on
                    ' the grid listing rows in the binding source's order.
                    dgvTranDet.Rows(rowIdx).Cells("idtrandet").Value = newLastID

                    myBindingSourceTranDet.EndEdit()
                    ' The second Update sends the id just written into that row.
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                End If
            End If

            'Save Check
            If myDataSetCheck.HasChanges Then
                myAdapterCheck.Update(myDataSetCheck.Tables(0))
            End If

            'Save Expenses
            If myDataSetExp.HasChanges Then
                myAdapterExp.Update(myDataSetExp.Tables(0))
            End If

            Success = True

        Catch ex As Exception
            ' ErrorMessage builds the text shown; the Finally block still restores the cursor.
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        Finally
            Cursor = Cursors.Default
        End Try
        Return Success
    End Function

    'Collection Priority Loan Payment
    Private Function PriorityLoanPayment(ByVal value As String, ByVal idloan As String, ByVal idgl4 As String, ByVal idclient As String, ByVal payment As Double) As Boolean
        Dim dt As New DataTable
        Dim da As New MySqlDataAdapter
        Dim cmd As New MySqlCommand
        Dim Success As Boolean = False
        Try

            Dim idtrandet As String = ""
            ' Each inserted line is a credit of the payment with debit "0" and check_in "1".
            Dim debit As String = "0"
            Dim check_in As String = "1"
            cmd.Connection = myConn
            ' Shared parameters are added once; each case adds @idgl4 itself because the account
            ' differs per component.
            cmd.Parameters.AddWithValue("@idtran", IDTran)
            cmd.Parameters.AddWithValue("@idclient", idclient)
            cmd.Parameters.AddWithValue("@debit", debit)
            cmd.Parameters.AddWithValue("@credit", payment)
            cmd.Parameters.AddWithValue("@check_in", check_in)
            ' PRINCIPAL uses idgl4 as given, INTEREST and SERVICE FEE map it through
            ' GetInterestCode or GetServiceCode, and any other value inserts nothing.
            Select Case value
                Case "PRINCIPAL"
                    cmd.CommandText = "INSERT INTO trandet SET idtran=@idtran,idgl4=@idgl4,idclient=@idclient,debit=@debit,credit=@credit,check_in=@check_in"
                    cmd.Parameters.AddWithValue("@idgl4", idgl4)
                    cmd.ExecuteNonQuery()

                    ' GetLastID supplies the id of the row just inserted; an empty id skips
                    ' linking the line to idloan.
                    idtrandet = GetLastID()

                    If idtrandet <> "" Then
                        Update_Trandet_Loan(idtrandet, idloan)
                    End If

                Case "INTEREST"

                    Dim interest_code As String = ""
                    interest_code = GetInterestCode(idgl4)

                    ' An empty mapped code skips the insert without an error, and the function
                    ' still returns True.
                    If interest_code <> "" Then
                        cmd.CommandText = "INSERT INTO trandet SET idtran=@idtran,idgl4=@idgl4,idclient=@idclient,debit=@debit,credit=@credit,check_in=@check_in"
                        cmd.Parameters.AddWithValue("@idgl4", interest_code)
                        cmd.ExecuteNonQuery()

                        idtrandet = GetLastID()

                        If idtrandet <> "" Then
                            Update_Trandet_Loan(idtrandet, idloan)
                        End If
                    End If

                Case "SERVICE FEE"

                    Dim servicefee_code As String = ""
                    servicefee_code = GetServiceCode(idgl4)

                    If servicefee_code <> "" Then
                        cmd.CommandText = "INSERT INTO trandet SET idtran=@idtran,idgl4=@idgl4,idclient=@idclient,debit=@debit,credit=@credit,check_in=@check_in"
                        cmd.Parameters.AddWithValue("@idgl4", servicefee_code)
                        cmd.ExecuteNonQuery()

                        idtrandet = GetLastID()

                        If idtrandet <> "" Then
                            Update_Trandet_Loan(idtrandet, idloan)
                        End If
                    End If
            End Select


            ' True whenever no exception occurred, even if no line was inserted.
            Success = True

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dt.Dispose()
            da.Dispose()
            cmd.Dispose()
        End Try
        Return Success
    End Function

    Private Sub ButtonCOHDebit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCOHDebit.Click
        ' Only admins reach the dialog; other users leave without a message.
        If gbAdminStatus = False Then Exit Sub


        Dim cmd As New MySqlCommand
        Try
            If fCOHInterface.ShowDialog() = DialogResult.OK Then

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cmd.Dispose()
        End Try
    End Sub

    Private Sub ButtonPrintDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrintDoc.Click
        ' Admins skip the AddRight check; other users need AddRight to print.
        If gbAdminStatus = False Then
            If AddRight = False Then Exit Sub
        End If

        ' Printing needs at least one detail row and a posted transaction.
        If dgvTranDet.Rows.Count <= 0 Then Exit Sub
        If CheckBoxPosted.Checked = False Then
            MsgBox("Not Posted.", vbInformation, Me.Text)
            Exit Sub
        End If

        With fPrintingOR
            .doc_num_pass = TextBoxDocNum.Text
            .doc_date_pass = DateTimePickerDocDate.Text
            ' Account name and client code come from the first detail row only.
            Dim account_name As String = dgvTranDet.Rows(0).Cells("account_name").Value
            .client_code_pass = dgvTranDet.Rows(0).Cells("client_code").Value
            .account_name_pass = account_name


            'Total Amount
            Dim totalCash, totalcheck, total As Double
            Dim TotalAmount As String
            ' Both total boxes must hold numeric text for CDbl.
            totalCash = CDbl(TextBoxTotalCash.Text)
            totalcheck = CDbl(TextBoxTotalCheck.Text)
            total = totalCash + totalcheck

            ' For cash 1500 and check 250.5 the total 1750.5 becomes "One Thousand Seven Hundred
            ' Fifty  and 50/100 Pesos", with a double space before "and".
            TotalAmount = SpellNumber(CStr(total))

            ' The combined total is passed with two decimals and digit grouping, while cash and
            ' check go through as the text in their boxes.
            .total_amount_pass = FormatNumber(total, 2, TriState.True, TriState.True, TriState.UseDefault)
            .total_cash_pass = TextBoxTotalCash.Text
            .total_check_pass = TextBoxTotalCheck.Text
            .amount_in_words_pass = TotalAmount

            .idtran_pass = IDTran
            .user_initial_pass = gsUserInitial

            ' Bank and check fields come from the first check row only and are not set here when
            ' there are no check rows.
            If dgvCheck.Rows.Count > 0 Then
                Dim bankname As String = dgvCheck.Rows(0).Cells("bankname").Value & ""
                Dim check_number As String = dgvCheck.Rows(0).Cells("check_number").Value & ""
                ' Appending "" turns a null cell into an empty string, so a blank date passes ""
                ' instead of reaching CDate.
                Dim check_date As String = If(dgvCheck.Rows(0).Cells("check_date").Value & "" = "", "", Format(CDate(dgvCheck.Rows(0).Cells("check_date").Value & ""), "MM-dd-yyyy"))

                .bank_name_pass = bankname
                .check_number_pass = check_number
                .check_date_pass = check_date
            End If

            .ShowDialog()


        End With
    End Sub

    Public Function SpellNumber(ByVal MyNumber As String) As String
        Dim Temp As String = ""
        Dim Dollars As String = ""
        Dim Cents As String = ""
        Dim DecimalPlace As Integer
        Dim intCount As Integer
        ' Place(1) is never set, so the lowest group gets no suffix; groups above trillions would
        ' get none either.
        Dim Place(9) As String
        Place(2) = " Thousand "
        Place(3) = " Million "
        Place(4) = " Billion "
        Place(5) = " Trillion "

        ' Str turns the value into a number and back with a period as decimal point and a leading
        ' space for positives, which Trim removes.
        MyNumber = Trim(Str(MyNumber))
        DecimalPlace = InStr(MyNumber, ".")

        If DecimalPlace > 0 Then
            ' Takes the first two digits after the point, padded with zeros and truncated, not
            ' rounded: ".5" gives "50" and ".056" gives "05".
            Cents = Microsoft.VisualBasic.Left(Mid(MyNumber, DecimalPlace + 1) & "00", 2)
            MyNumber = Trim(Microsoft.VisualBasic.Left(MyNumber, DecimalPlace - 1))
        End If

        intCount = 1
        ' Each pass words the rightmost three digits and prepends them with their group word; an
        ' all-zero group adds nothing, so 1000000 gives "One Million ".
        Do While MyNumber <> ""
            Temp = GetHundreds(Microsoft.VisualBasic.Right(MyNumber, 3))
            If Temp <> "" Then Dollars = Temp & Place(intCount) & Dollars
            If Len(MyNumber) > 3 Then
                MyNumber = Microsoft.VisualBasic.Left(MyNumber, Len(MyNumber) - 3)
            Else
                MyNumber = ""
            End If
            intCount = intCount + 1
        Loop

        ' An empty integer part, such as 0.75, reads "No"; the "One" case leaves the text
        ' unchanged.
        Select Case Dollars
            Case "" : Dollars = "No"
            Case "One" : Dollars = "One"
        End Select

        ' Cents is empty only when there was no decimal point; otherwise it is two digits shown
        ' over 100, e.g. "05" gives " and 05/100 Pesos".
        Select Case Cents
            Case "" : Cents = " Pesos Only"
            Case "One" : Cents = " and One Cent Pesos"
            Case Else : Cents = " and " & Cents & "/100 Pesos"
        End Select

        ' and concatenate the Dollars and Cents parts.

        SpellNumber = Dollars + Cents
        Return SpellNumber

    End Function

    Public Function GetHundreds(ByVal MyNumber As String) As String
        Dim Result As String = ""
        ' Empty or all-zero groups return "", so SpellNumber skips their group word.
        If Val(MyNumber) = 0 Then Return ""
        ' Left-pads to three digits, e.g. "5" becomes "005".
        MyNumber = Microsoft.VisualBasic.Right("000" & MyNumber, 3)
        ' Convert the hundreds place.
        If Mid(MyNumber, 1, 1) <> "0" Then
            Result = GetDigit(Mid(MyNumber, 1, 1)) & " Hundred "
        End If

        ' Convert the tens and ones place.
        If Mid(MyNumber, 2, 1) <> "0" Then
            Result = Result & GetTens(Mid(MyNumber, 2))
        Else
            Result = Result & GetDigit(Mid(MyNumber, 3))
        End If
        GetHundreds = Result
    End Function

    Public Function GetTens(ByVal TensText As String) As String
        Dim Result As String = "" ' Null out the temporary function value.
        ' A tens digit of 1 is worded from both digits as a teen, e.g. "14" gives "Fourteen".
        If Val(Microsoft.VisualBasic.Left(TensText, 1)) = 1 Then

            Select Case Val(TensText)
                Case 10 : Result = "Ten"
                Case 11 : Result = "Eleven"
                Case 12 : Result = "Twelve"
                Case 13 : Result = "Thirteen"
                Case 14 : Result = "Fourteen"
                Case 15 : Result = "Fifteen"
                Case 16 : Result = "Sixteen"
                Case 17 : Result = "Seventeen"
                Case 18 : Result = "Eighteen"
                Case 19 : Result = "Nineteen"
            End Select
        Else ' If the value is between 20 and 99...
            Select Case Val(Microsoft.VisualBasic.Left(TensText, 1))
                Case 2 : Result = "Twenty "
                Case 3 : Result = "Thirty "
                Case 4 : Result = "Forty "
                Case 5 : Result = "Fifty "
                Case 6 : Result = "Sixty "
                Case 7 : Result = "Seventy "
                Case 8 : Result = "Eighty "
                Case 9 : Result = "Ninety "
            End Select
            ' A zero ones digit adds nothing, so "40" gives "Forty " with a trailing space.
            Result = Result & GetDigit(Microsoft.VisualBasic.Right(TensText, 1))
        End If
        GetTens = Result
    End Function

    Public Function GetDigit(ByVal Digit As String) As String
        ' Zero, empty or non-digit input gives an empty string.
        Select Case Val(Digit)
            Case 1 : GetDigit = "One"
            Case 2 : GetDigit = "Two"
            Case 3 : GetDigit = "Three"
            Case 4 : GetDigit = "Four"
            Case 5 : GetDigit = "Five"
            Case 6 : GetDigit = "Six"
            Case 7 : GetDigit = "Seven"
            Case 8 : GetDigit = "Eight"
            Case 9 : GetDigit = "Nine"
            Case Else : GetDigit = ""
        End Select
    End Function

    Private Sub SearchDocument()
        Try
            fSelectDocumentUsed.iddoc_type_pass = DocType_ID

            If fSelectDocumentUsed.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Looking up iddoc_num first keeps one used-number row per document number; an
                ' existing row is only selected.
                Dim rowIdx As Integer = myBindingSourceDocNumUsed.Find("iddoc_num", fSelectDocumentUsed.iddoc_num_return)
                If rowIdx < 0 Then
                    Dim dr As DataRow = myDataSetDocNumUsed.Tables(0).NewRow
                    dr("iddoc_num") = fSelectDocumentUsed.iddoc_num_return
                    dr("doc_num") = fSelectDocumentUsed.doc_num_return
                    dr("idproject") = ProjectID
                    dr("iddoc_type") = DocType_ID
                    dr("used") = True

                    myDataSetDocNumUsed.Tables(0).Rows.Add(dr)
                    ' MoveLast selects the new row, which relies on added rows appearing last in
                    ' the binding source.
                    myBindingSourceDocNumUsed.MoveLast()
                Else
                    myBindingSourceDocNumUsed.Position = rowIdx
                End If

                dgvTranDet.Focus()
            End If

        Catch ex As Exception
            ' The Like patterns are checked in order, so a message containing both "Column" and
            ' "Duplicate" shows the empty-column text.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", vbExclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", vbExclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If
        End Try
    End Sub

    Private Sub ButtonSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSearch.Click
        SearchDocument()
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        UpdateClient()
    End Sub

End Class
