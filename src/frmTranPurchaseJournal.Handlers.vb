''' <summary>
''' Handlers of the Purchase Journal screen's buttons: print, search, starting number,
''' client, item explanation and remove reference (as in frmTranSalesJournal and frmTranJournalVoucher).
''' </summary>
Partial Public Class frmTranPurchaseJournal

    ' (as in frmTranSalesJournal)
    Private Sub ButtonPrintDocCustom_Click(sender As Object, e As EventArgs) Handles ButtonPrintDocCustom.Click
        ' Printing is open only to an admin or a user with AddRight. Anyone else leaves without a
        ' message.
        If Not (gbAdminStatus Or AddRight) Then
            Exit Sub
        End If

        ' An empty grid stops here, because the header values below are read from the first detail
        ' line.
        If dgvTranDet.Rows.Count <= 0 Then
            Exit Sub
        End If

        Dim client_code, account_name, amount_in_words As String
        ' The client code and account name on the printout come from the first line only.
        ' Appending an empty string turns a DBNull cell into "" so the assignment does not fail.
        client_code = dgvTranDet.Rows(0).Cells("client_code").Value & ""
        account_name = dgvTranDet.Rows(0).Cells("account_name").Value & ""
        fPrintingCustomJV.client_code_pass = client_code
        fPrintingCustomJV.account_name_pass = account_name
        ' The total is parsed from the formatted text box, so the words follow whatever
        ' RefreshTotals last displayed. For example, "1,200.50" becomes 1200.5, which SpellNumber
        ' renders as One Thousand Two Hundred followed by "and 50/100 Pesos".
        amount_in_words = SpellNumber(CDbl(TextBoxTotalDebit.Text))
        fPrintingCustomJV.amount_in_words_pass = amount_in_words
        fPrintingCustomJV.doc_num_pass = TextBoxDocNum.Text
        fPrintingCustomJV.doc_date_pass = DateTimePickerDocDate.Text
        Dim explanation As String = TextBoxExplanation.Text
        fPrintingCustomJV.explanation_pass = explanation
        fPrintingCustomJV.idtran_pass = IDTran
        fPrintingCustomJV.entered_by_pass = Trim(TextBoxUser.Text)
        fPrintingCustomJV.dgvTrandet_pass = dgvTranDet
        fPrintingCustomJV.entered_by_pass = Trim(TextBoxUser.Text)
        ' ShowDialog blocks until the print form closes, so every pass field has to be assigned
        ' before this call.
        fPrintingCustomJV.ShowDialog()
    End Sub

    ''' <summary>
    ''' The whole part is spelled in three-digit groups from the right, each followed by its scale
    ''' word. The fraction is printed as two digits over 100. Trace 1200.5: the fraction becomes
    ''' "50", the whole part "1200" splits into "200" and "1", and the result is One Thousand Two
    ''' Hundred and 50/100 Pesos.
    ''' </summary>
    Public Function SpellNumber(ByVal MyNumber As String) As String
        'For Advanced Users
        ' 
        ' You can Set a maximum of 99,999,999,999.99 in the MyNumber parameter
        '
        Dim Dollars, Cents, Temp As String
        Dim DecimalPlace, Count As Integer
        ' Place is indexed by the group count. Place(1) stays empty for the lowest group, and
        ' Place(2) to Place(5) carry Thousand to Trillion.
        Dim Place(9) As String
        Place(2) = " Thousand "
        Place(3) = " Million "
        Place(4) = " Billion "
        Place(5) = " Trillion "
        ' String representation of amount.
        MyNumber = Trim(Str(MyNumber))
        ' Position of decimal place 0 if none.
        DecimalPlace = InStr(MyNumber, ".")

        ' Take the cents and set MyNumber to Dollar Amount.
        If DecimalPlace > 0 Then
            ' Str always writes a period as the decimal separator, so the search for "." works in
            ' any culture. The fraction is padded with zeros and cut to two digits: ".5" gives
            ' "50" and ".125" gives "12", which truncates rather than rounds.
            Cents = Microsoft.VisualBasic.Left(Mid(MyNumber, DecimalPlace + 1) & "00", 2)
            MyNumber = Trim(Microsoft.VisualBasic.Left(MyNumber, DecimalPlace - 1))
        End If

        Count = 1
        ' Each pass takes the last three digits, then drops them from MyNumber. A group of all
        ' zeros returns "" and adds no scale word. For example, "1000200" gives Two Hundred, skips
        ' "000", then adds One Million, yielding One Million Two Hundred.
        Do While MyNumber <> ""
            Temp = GetHundreds(Microsoft.VisualBasic.Right(MyNumber, 3))
            If Temp <> "" Then Dollars = Temp & Place(Count) & Dollars
            If Len(MyNumber) > 3 Then
                MyNumber = Microsoft.VisualBasic.Left(MyNumber, Len(MyNumber) - 3)
            Else
                MyNumber = ""
            End If
            Count = Count + 1
        Loop

        ' A whole part with no nonzero digits prints as "No". For 0.75, Str gives " .75", the
        ' whole part is empty, and the result is No and 75/100 Pesos.
        Select Case Dollars
            Case ""
                Dollars = "No"
            Case "One"
                Dollars = "One"
            Case Else
        End Select

        ' Cents is still unset when the amount had no decimal point, and an unset string matches
        ' the "" case. That yields " Pesos Only"; otherwise the two digits are shown as a fraction
        ' of 100.
        Select Case Cents
            Case ""
                Cents = " Pesos Only"
            Case "One"
                Cents = " and One Cent Pesos"
            Case Else
                Cents = " and " & Cents & "/100 Pesos"
        End Select

        SpellNumber = Dollars & Cents

    End Function

    ' Converts a number from 100-999 into text 
    Public Function GetHundreds(ByVal MyNumber As String) As String
        Dim Result As String
        ' A zero group returns "" so SpellNumber skips its scale word. Shorter input is
        ' left-padded to three digits, so "7" becomes "007".
        If Val(MyNumber) = 0 Then Return ""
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

    ' Converts a number from 10 to 99 into text. 
    Public Function GetTens(ByVal TensText As String) As String
        Dim Result As String
        Result = "" ' Null out the temporary function value.
        ' A leading 1 means 10 to 19, which are single words. For 20 to 99, the tens word ends in
        ' a space before the ones digit, so "47" gives "Forty Seven" and "40" gives "Forty ".
        If Val(Microsoft.VisualBasic.Left(TensText, 1)) = 1 Then ' If value between 10-19...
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
                Case Else
            End Select
        Else ' If value between 20-99...
            Select Case Val(Microsoft.VisualBasic.Left(TensText, 1))
                Case 2 : Result = "Twenty "
                Case 3 : Result = "Thirty "
                Case 4 : Result = "Forty "
                Case 5 : Result = "Fifty "
                Case 6 : Result = "Sixty "
                Case 7 : Result = "Seventy "
                Case 8 : Result = "Eighty "
                Case 9 : Result = "Ninety "
                Case Else
            End Select
            Result = Result & GetDigit(Microsoft.VisualBasic.Right(TensText, 1)) ' Retrieve ones place.
        End If
        GetTens = Result
    End Function

    Public Function GetDigit(ByVal Digit As String) As String
        ' Zero or a non-digit falls to Case Else and yields "". This is how a zero ones digit adds
        ' nothing to the result.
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

    ' (as in frmTranSalesJournal)
    Private Sub SearchDocument()
        Try
            ' The picker is limited to this form's document type and returns both the number's id
            ' and its display text.
            fSelectDocumentUsed.iddoc_type_pass = DocType_ID
            If fSelectDocumentUsed.ShowDialog() = DialogResult.OK Then

                'check if existing and select 
                Dim intPosition As Integer = myBindingSourceDocNumUsed.Find("iddoc_num", fSelectDocumentUsed.iddoc_num_return)
                ' A missing number is appended to the used-number table in memory with used set to
                ' True. MoveLast then selects it. This method does not write that row to the
                ' database.
                If intPosition < 0 Then
                    Dim drDocNumNew As DataRow = myDataSetDocNumUsed.Tables(0).NewRow
                    drDocNumNew("iddoc_num") = fSelectDocumentUsed.iddoc_num_return
                    drDocNumNew("doc_num") = fSelectDocumentUsed.doc_num_return
                    drDocNumNew("idproject") = ProjectID
                    drDocNumNew("iddoc_type") = DocType_ID
                    drDocNumNew("used") = True
                    myDataSetDocNumUsed.Tables(0).Rows.Add(drDocNumNew)
                    myBindingSourceDocNumUsed.MoveLast()
                Else
                    myBindingSourceDocNumUsed.Position = intPosition
                End If
                dgvTranDet.Focus()
            End If
        Catch ex As Exception
            ' Errors are sorted by message text. Any message containing "Column" or "Duplicate"
            ' gets a short notice, and every other error shows its own message.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Text)
            Else
                MsgBox(ex.Message)
            End If
        End Try
    End Sub

    Private Sub ButtonSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSearch.Click
        SearchDocument()
    End Sub

    Private Sub ButtonStartingNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStartingNumber.Click
        StartingNumber()
    End Sub

    Private Sub ToolStripButtonClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonClient.Click
        UpdateClient()
    End Sub

    Private Sub ToolStripButtonItemExplanation_Click(sender As Object, e As EventArgs) Handles ToolStripButtonItemExplanation.Click
        Item_Explanation()
    End Sub

    ' (as in frmTranJournalVoucher)
    ''' <summary>
    ''' Removes the loan or account reference of the current line (the line and its amounts stay),
    ''' while the document is not posted.
    ''' </summary>
    Private Sub ToolStripButtonRemoveRef_Click(sender As Object, e As EventArgs) Handles ToolStripButtonRemoveRef.Click
        If gbAdminStatus = False And AddRight = False Then Exit Sub
        If CheckBoxPosted.Checked = True Then Exit Sub
        If dgvTranDet.CurrentRow Is Nothing Then Exit Sub
        Try
            With dgvTranDet.CurrentRow
                ' A line never saved has no idtrandet, so it has no stored loan or account link to
                ' delete.
                If IsDBNull(.Cells("idtrandet").Value) Then Exit Sub
                ' When neither reference is filled there is nothing to remove. The empty-string
                ' append lets DBNull cells compare as "".
                If (.Cells("doc_num_loan").Value & "") = "" And (.Cells("doc_num_ar").Value & "") = "" Then Exit Sub
                If MsgBox("Remove the reference of this line?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) = MsgBoxResult.No Then Exit Sub
                ' The loan and account links are handled separately, each deleted by idtrandet.
                ' Each visible reference is cleared only after its delete call has returned.
                If (.Cells("doc_num_loan").Value & "") <> "" Then
                    TrandetLoanDelete(.Cells("idtrandet").Value)
                    .Cells("doc_num_loan").Value = DBNull.Value
                End If
                If (.Cells("doc_num_ar").Value & "") <> "" Then
                    TrandetAccountDelete(.Cells("idtrandet").Value)
                    .Cells("doc_num_ar").Value = DBNull.Value
                End If
            End With
            ' EndEdit commits the cleared cells to the row. Only then does the adapter write the
            ' change back.
            myBindingSourceTranDet.EndEdit()
            myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
