' Saves the form's four bound datasets and writes one audit entry when anything was saved, adds
' loan payment lines to trandet, spells amounts in words, and opens the client, document-number,
' help and custom print dialogs. SaveDataTable first commits pending edits from the binding
' sources, then pushes each dataset through its adapter. SpellNumber splits the whole part into
' three-digit groups and gets the words from GetHundreds, GetTens and GetDigit. The custom print
' handler takes the totals from text boxes and the client and check data from the first detail and
' check rows. It may then mark the transaction as reprinted and save that at once.
Imports MySql.Data.MySqlClient

Partial Public Class frmTranCashCollectionReprint
    Inherits Form

    Private Function SaveDataTable() As Boolean
        ' Returns True only when at least one dataset had changes and every update ran without
        ' throwing. With no changes it shows no message, writes no audit entry and returns False.
        SaveDataTable = False

        Try
            Dim stat As Boolean = False
            Dim action, docdate, docnum, validator As String
            action = ""
            validator = ""
            docdate = ""
            docnum = ""

            ' DoEvents lets the wait cursor appear before the adapter updates block the UI thread.
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            ' Validate and the four EndEdit calls move pending grid edits into the data tables.
            ' Without them the row still being edited would not count in HasChanges and would not
            ' be saved.
            Me.Validate()
            myBindingSourceTran.EndEdit()
            myBindingSourceTranDet.EndEdit()
            myBindingSourceCheck.EndEdit()
            myBindingSourceExp.EndEdit()

            ' Tables are saved in a fixed order: header, detail, check, then the last set. An
            ' exception at any table stops the tables after it.
            If myDataSetTran.HasChanges Then
                myAdapterTran.Update(myDataSetTran.Tables(0))

                SaveDataTable = True
            End If

            If myDataSetTranDet.HasChanges Then
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                ' The insert command brings each new detail row's idtrandet back into its row,
                ' so none is left null after the first update and Find finds none. Were one
                ' left, GetLastID would supply its key, written into the grid and saved again.
                Dim rind As Integer = myBindingSourceTranDet.Find("idtrandet", DBNull.Value)
                If rind >= 0 Then
                    Dim IDTrandet As String = GetLastID()
                    dgvTranDet.Rows(rind).Cells("idtrandet").Value = IDTrandet
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                End If

                SaveDataTable = True
            End If

            If myDataSetCheck.HasChanges Then
                myAdapterCheck.Update(myDataSetCheck.Tables(0))

                SaveDataTable = True
            End If

            If myDataSetExp.HasChanges Then
                myAdapterExp.Update(myDataSetExp.Tables(0))

                SaveDataTable = True
            End If

            ' The validator is "#", the document number, " / " and the date as yyyy-MM-dd.
            ' Document number 1025 gives "#1025 / " followed by the date. It is sent with action
            ' UPDATE and code OR, once per save, however many tables changed.
            If SaveDataTable = True Then
                docdate = Format(DateTimePickerDocDate.Value, "yyyy-MM-dd")
                docnum = "#" + TextBoxDocNum.Text

                action = "UPDATE"
                validator = docnum + " / " + docdate
                Add_Audit_Trail(action, "OR", validator)

                MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
            End If

        Catch ex As Exception
            ' If a later table throws after an earlier one saved, the result is False, and the
            ' audit trail and success message are skipped.
            SaveDataTable = False
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        Finally
            ' The cursor is reset whether the save succeeded or threw.
            Me.Cursor = Cursors.Default
        End Try

    End Function
    ''' <summary>
    ''' Priority loan payment
    ''' </summary>
    Private Function PriorityLoanPayment(ByVal value As String, ByVal idloan As String, ByVal idgl4 As String, ByVal idclient As String, ByVal payment As Double) As Boolean
        ' Inserts one credit line for the current IDTran and links it to idloan. PRINCIPAL posts
        ' to idgl4 itself, while INTEREST and SERVICE FEE post to the account that GetInterestCode
        ' or GetServiceCode returns for idgl4.
        PriorityLoanPayment = False
        Dim mytable As New DataTable
        Dim myAdapter As New MySqlDataAdapter
        Dim mycommand As New MySqlCommand

        Try
            Dim discount, debit As String
            Dim idtrandet As String = ""

            ' discount ("0") is bound to the debit column and debit ("1") to check_in. Every
            ' inserted line is therefore a pure credit of payment.
            discount = "0"
            debit = "1"

            ' myConn must already be open, since ExecuteNonQuery runs without opening it.
            mycommand.Connection = myConn

            Select Case value
                Case "PRINCIPAL"
                    'principal
                    mycommand.CommandText = "INSERT INTO trandet SET idtran=@idtran,idgl4=@idgl4,idclient=@idclient,debit=@debit,credit=@credit,check_in=@check_in"
                    mycommand.Parameters.AddWithValue("@idtran", IDTran)
                    mycommand.Parameters.AddWithValue("@idgl4", idgl4)
                    mycommand.Parameters.AddWithValue("@idclient", idclient)
                    mycommand.Parameters.AddWithValue("@debit", discount)
                    mycommand.Parameters.AddWithValue("@credit", payment)
                    mycommand.Parameters.AddWithValue("@check_in", debit)
                    mycommand.ExecuteNonQuery()

                    ' The new line's id is read right after the insert. An empty result leaves the
                    ' line without a loan link.
                    idtrandet = GetLastID()

                    If idtrandet <> "" Then
                        Update_Trandet_Loan(idtrandet, idloan)
                    End If
                Case "INTEREST"
                    'interest
                    Dim rebateac As String = ""
                    rebateac = GetInterestCode(idgl4)

                    ' When no interest account is found for idgl4, nothing is inserted, yet the
                    ' method still returns True.
                    If rebateac <> "" Then
                        mycommand.CommandText = "INSERT INTO trandet SET idtran=@idtran,idgl4=@idgl4,idclient=@idclient,debit=@debit,credit=@credit,check_in=@check_in"
                        mycommand.Parameters.AddWithValue("@idtran", IDTran)
                        mycommand.Parameters.AddWithValue("@idgl4", rebateac)
                        mycommand.Parameters.AddWithValue("@idclient", idclient)
                        mycommand.Parameters.AddWithValue("@debit", discount)
                        mycommand.Parameters.AddWithValue("@credit", payment)
                        mycommand.Parameters.AddWithValue("@check_in", debit)
                        mycommand.ExecuteNonQuery()

                        idtrandet = GetLastID()

                        If idtrandet <> "" Then
                            Update_Trandet_Loan(idtrandet, idloan)
                        End If
                    End If
                Case "SERVICE FEE"
                    'service fee
                    Dim servicefee As String = ""
                    servicefee = GetServiceCode(idgl4)

                    If servicefee <> "" Then
                        mycommand.CommandText = "INSERT INTO trandet SET idtran=@idtran,idgl4=@idgl4,idclient=@idclient,debit=@debit,credit=@credit,check_in=@check_in"
                        mycommand.Parameters.AddWithValue("@idtran", IDTran)
                        mycommand.Parameters.AddWithValue("@idgl4", servicefee)
                        mycommand.Parameters.AddWithValue("@idclient", idclient)
                        mycommand.Parameters.AddWithValue("@debit", discount)
                        mycommand.Parameters.AddWithValue("@credit", payment)
                        mycommand.Parameters.AddWithValue("@check_in", debit)
                        mycommand.ExecuteNonQuery()

                        idtrandet = GetLastID()

                        If idtrandet <> "" Then
                            Update_Trandet_Loan(idtrandet, idloan)
                        End If
                    End If
            End Select

            ' True also when value matches none of the three cases. False comes only after an
            ' exception, whose message is shown.
            PriorityLoanPayment = True
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' The Finally block disposes all three objects on every path.
            mytable.Dispose()
            myAdapter.Dispose()
            mycommand.Dispose()
        End Try
    End Function

    Private Sub ButtonCOHDebit_Click(sender As Object, e As EventArgs) Handles ButtonCOHDebit.Click
        ' Users without admin status get no response at all.
        If gbAdminStatus = False Then
            Exit Sub
        End If

        Dim command As New MySqlCommand

        Try
            If fCOHInterface.ShowDialog() = DialogResult.OK Then
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            command.Dispose()
        End Try
    End Sub

    Private Sub ButtonPrintDoc_Click(sender As Object, e As EventArgs)

    End Sub
    ''' <summary>
    ''' Traced for "1750.75": the cents become "75" and the whole part is "1750". Group "750" gives
    ''' "Seven Hundred Fifty " and group "1" gives "One" plus " Thousand ". The result is "One
    ''' Thousand Seven Hundred Fifty  and 75/100 Pesos".
    ''' </summary>
    Public Function SpellNumber(ByVal MyNumber As String) As String
        Dim Cents As String
        Dim Temp As String = ""
        Dim DecimalPlace, Count As Integer
        ' Place is indexed by group number counted from the right. Place(1) is never set, so the
        ' lowest group gets no scale word; groups 2 to 5 get Thousand through Trillion.
        Dim Place(9) As String
        Dim tempint As String = ""
        Dim amountInWords As String = ""
        Place(2) = " Thousand "
        Place(3) = " Million "
        Place(4) = " Billion "
        Place(5) = " Trillion "

        Cents = ""

        ' String representation of amount.
        MyNumber = Trim(Str(MyNumber))

        ' InStr gives the 1-based position of the first ".", or 0 when there is none.
        DecimalPlace = InStr(MyNumber, ".")

        ' Convert decimal place to cents and remove
        ' from string.
        If DecimalPlace > 0 Then
            ' Decimals are padded to two places or cut to two, not rounded: ".5" becomes "50" and
            ' ".756" becomes "75".
            Cents = Strings.Left(Mid(MyNumber, DecimalPlace + 1) & "00", 2)
            MyNumber = Trim(Strings.Left(MyNumber, DecimalPlace - 1))
        End If

        Count = 1
        ' The loop takes three digits from the right on each pass. "1234567" is read as "567",
        ' then "234", then "1".
        While MyNumber <> ""
            tempint = GetHundreds(Strings.Right(MyNumber, 3))
            ' An all-zero group returns "" and is skipped together with its scale word. 1000000
            ' therefore gives "One Million " with no empty Thousand.
            If tempint <> "" Then Temp = tempint & Place(Count) & Temp
            If Len(MyNumber) > 3 Then
                MyNumber = Strings.Left(MyNumber, Len(MyNumber) - 3)
            Else
                MyNumber = ""
            End If

            Count = Count + 1
        End While


        ' A zero or empty whole part becomes "No". With no decimals, 0 reads "No Pesos Only".
        Select Case Temp
            Case ""
                Temp = "No"
            Case "One"
                Temp = "One"

        End Select

        ' No decimal point gives " Pesos Only". Otherwise the two cent digits are shown as a
        ' fraction, such as " and 05/100 Pesos".
        Select Case Cents
            Case ""
                Cents = " Pesos Only"
            Case "One"
                Cents = " and One Cent Pesos"
            Case Else
                Cents = " and " & Cents & "/100" & " Pesos"
        End Select

        amountInWords = Temp & Cents
        Return amountInWords
    End Function
    Public Function GetHundreds(ByVal MyNumber As String) As String
        Dim Result As String
        Result = ""

        ' Val("000") is 0, so an all-zero group returns "" before padding.
        If Val(MyNumber) = 0 Then Return ""
        ' Padding makes the digit positions fixed: "7" becomes "007".
        MyNumber = Strings.Right("000" & MyNumber, 3)
        ' pad left with zeroes up to three places
        ' Convert the hundreds DIGIT.
        If Mid(MyNumber, 1, 1) <> "0" Then
            Result = GetDigit(Mid(MyNumber, 1, 1)) & " Hundred "
        End If

        ' Convert the tens and ones DIGIT.
        If Mid(MyNumber, 2, 1) <> "0" Then
            Result = Result & GetTens(Mid(MyNumber, 2))
        Else
            Result = Result & GetDigit(Mid(MyNumber, 3))
        End If

        GetHundreds = Result
    End Function
    ''' <summary>
    ''' Expects two-digit text such as "47". A first digit of 1 selects a teen word by full value.
    ''' Otherwise the tens word keeps a trailing space and the ones word is appended, so "40" gives
    ''' "Forty " and "47" gives "Forty Seven".
    ''' </summary>
    Public Function GetTens(ByVal TensText As String) As String

        GetTens = ""
        ' Value range 10-19
        If Val(Strings.Left(TensText, 1)) = 1 Then
            Select Case Val(TensText)
                Case 10 : GetTens = "Ten"
                Case 11 : GetTens = "Eleven"
                Case 12 : GetTens = "Twelve"
                Case 13 : GetTens = "Thirteen"
                Case 14 : GetTens = "Fourteen"
                Case 15 : GetTens = "Fifteen"
                Case 16 : GetTens = "Sixteen"
                Case 17 : GetTens = "Seventeen"
                Case 18 : GetTens = "Eighteen"
                Case 19 : GetTens = "Nineteen"
                Case Else
            End Select
        Else
            ' Value 20-99
            Select Case Val(Strings.Left(TensText, 1))
                Case 2 : GetTens = "Twenty "
                Case 3 : GetTens = "Thirty "
                Case 4 : GetTens = "Forty "
                Case 5 : GetTens = "Fifty "
                Case 6 : GetTens = "Sixty "
                Case 7 : GetTens = "Seventy "
                Case 8 : GetTens = "Eighty "
                Case 9 : GetTens = "Ninety "
                Case Else
            End Select
            GetTens = GetTens & GetDigit(Strings.Right(TensText, 1))
            ' value of ones place
        End If
    End Function
    ''' <summary>
    ''' "0", an empty string or any text whose Val is not 1 to 9 gives "".
    ''' </summary>
    Public Function GetDigit(ByVal Digit As String) As String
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
            ' The current document type goes to the selector before it opens.
            fSelectDocumentUsed.iddoc_type_pass = DocType_ID

            If fSelectDocumentUsed.ShowDialog() = DialogResult.OK Then
                ' Find looks the chosen iddoc_num up in the binding source. A number already
                ' listed is only selected, so no duplicate row is added.
                Dim rind As Integer = myBindingSourceDocNumUsed.Find("iddoc_num", fSelectDocumentUsed.iddoc_num_return)
                If rind < 0 Then
                    Dim drow As DataRow
                    ' The new row gets the current project and document type and is marked used.
                    ' It is added to the local table only, not saved here.
                    drow = myDataSetDocNumUsed.Tables(0).NewRow

                    drow("iddoc_num") = fSelectDocumentUsed.iddoc_num_return
                    drow("doc_num") = fSelectDocumentUsed.doc_num_return
                    drow("idproject") = ProjectID
                    drow("iddoc_type") = DocType_ID
                    drow("used") = True

                    myDataSetDocNumUsed.Tables(0).Rows.Add(drow)
                    myBindingSourceDocNumUsed.MoveLast()
                Else
                    myBindingSourceDocNumUsed.Position = rind
                End If

                dgvTranDet.Focus()
            End If
        Catch ex As Exception
            ' Errors are classed by message text. Any message containing "Column" or "Duplicate"
            ' is replaced by fixed wording, and all others are shown as they are.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If
        End Try
    End Sub

    Private Sub ButtonSearch_Click(sender As Object, e As EventArgs) Handles ButtonSearch.Click
        SearchDocument()
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        UpdateClient()
    End Sub

    Private Sub UpdateClient()
        Try
            'ADMIN STATUS CHECKING
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked Then Exit Sub
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_ar").Value) Then Exit Sub
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_loan").Value) Then Exit Sub

            If fSelectClient.ShowDialog = DialogResult.OK Then
                With dgvTranDet.CurrentRow
                    If Not IsDBNull(.Cells("doc_num_loan").Value) Then
                        TrandetLoanDelete(.Cells("idtrandet").Value)
                        .Cells("doc_num_loan") = Nothing
                    End If

                    If Not IsDBNull(.Cells("doc_num_ar").Value) Then
                        TrandetAccountDelete(.Cells("idtrandet").Value)
                        .Cells("doc_num_loan") = Nothing
                    End If

                    ' The chosen client's id, code and name replace the current row's cells. No
                    ' database write happens in this method.
                    .Cells("idclient").Value = fSelectClient.Idclient_return
                    .Cells("client_code").Value = fSelectClient.client_code_return
                    .Cells("account_name").Value = fSelectClient.client_name_return
                End With
                ' Focus moves to the gl4_code cell of the same row.
                dgvTranDet.CurrentCell = dgvTranDet("gl4_code", dgvTranDet.CurrentRow.Index)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ShortCutKeys()
        Dim f As Form

        ' The window title identifies the hot-keys window, so changing the title text would let
        ' repeated clicks open several copies.
        For Each f In MDIParent1.MdiChildren
            If f.Text = "Collection Hot Keys" Then
                f.BringToFront()
                Exit Sub
            End If
        Next

        Dim fHelp As New frmHelp
        ' The page path is built from the application's startup folder.
        fHelp.url_wp = Application.StartupPath + "\PelleBex Quick Reference\files\CollectionHotKeys.html"
        fHelp.Text = "Collection Hot Keys"
        fHelp.MdiParent = MDIParent1
        fHelp.Show()
        fHelp.Focus()
        fHelp.WebBrowser1.Focus()
    End Sub

    Private Sub F1Help()
        Try
            Dim f As Form

            For Each f In MDIParent1.MdiChildren
                ' An open help window is found by its title and brought forward instead of opening
                ' a second one.
                If f.Text = "Help - Cash Collection" Then
                    f.BringToFront()
                    Exit Sub
                End If
            Next

            Dim fHelp As New frmHelp
            fHelp.url_wp = Application.StartupPath + "\PelleBex Reference Manual\Cash Collection.html"
            fHelp.Text = "Help - Cash Collection"
            fHelp.MdiParent = MDIParent1
            fHelp.Show()
            fHelp.Focus()
            ' On success the method ends here, so the loop after the Try block does not run.
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        ' This runs only when opening the help window failed. An open hot-keys window is then
        ' brought forward.
        For Each f As Form In MDIParent1.MdiChildren
            If f.Text = "Collection Hot Keys" Then
                f.BringToFront()
                Exit Sub
            End If
        Next
    End Sub

    Private Sub ToolStripButtonF1Help_Click(sender As Object, e As EventArgs) Handles ToolStripButtonF1Help.Click
        F1Help()
    End Sub

    Private Sub ToolStripButtonHotKeys_Click(sender As Object, e As EventArgs) Handles ToolStripButtonHotKeys.Click
        ShortCutKeys()
    End Sub
    Private Sub FillData_OtherCash()
        Dim mycommand As New MySqlCommand
        Dim mydataset As New DataSet
        Dim myadapter As New MySqlDataAdapter
        Try
            mycommand.Connection = myConn

            ' Clearing the dataset before Fill ensures that Tables(0) is the freshly loaded
            ' "othercash" table on a reload.
            myDataSetOtherCash.Tables.Clear()

            ' Loads only the current project's accounts with bank='1', in code order. The shown
            ' name is short_name, or gl4_name when short_name is empty or null.
            mycommand.CommandText = "SELECT idgl4, gl4_code, IF(short_name='' or isnull(short_name),gl4_name,short_name) as gl_name FROM gl4 WHERE idproject=@idproject AND bank='1' ORDER BY gl4_code"
            mycommand.Parameters.AddWithValue("@idproject", ProjectID)
            myDataSetOtherCash.Tables.Clear()
            myAdapterOtherCash.SelectCommand = mycommand
            myAdapterOtherCash.Fill(myDataSetOtherCash, "othercash")

            ' With no rows the combo box keeps whatever data source it had before.
            If myDataSetOtherCash.Tables(0).Rows.Count > 0 Then
                ComboBoxOtherCash.DataSource = myDataSetOtherCash.Tables(0)
                ComboBoxOtherCash.DisplayMember = "gl_name"
                ComboBoxOtherCash.ValueMember = "idgl4"
                ComboBoxOtherCash.SelectedIndex = 0
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            mycommand.Dispose()
            mydataset.Dispose()
            myadapter.Dispose()
        End Try
    End Sub

    Private Sub ButtonCustomPrint_Click(sender As Object, e As EventArgs) Handles ButtonCustomPrint.Click
        ' The checks run in order: activation first, then plan "B", then user rights, then at
        ' least one detail row.
        If LimitString <> "" Then
            MsgBox("Not Activated.", MsgBoxStyle.Information, "Activation")
            Exit Sub
        End If

        If gsSubscription_Plan = "B" Then
            MsgBox("Not Available for Free Plan." & vbNewLine & "Please subscribe.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        If gbAdminStatus = False And AddRight = False Then Exit Sub
        If dgvTranDet.Rows.Count <= 0 Then Exit Sub

        fPrintingCustomOR.doc_num_pass = TextBoxDocNum.Text
        fPrintingCustomOR.doc_date_pass = DateTimePickerDocDate.Text
        ' Appending "" turns a DBNull cell into an empty string.
        Dim acct As String = dgvTranDet.Rows(0).Cells("account_name").Value & ""
        fPrintingCustomOR.client_code_pass = dgvTranDet.Rows(0).Cells("client_code").Value
        fPrintingCustomOR.account_name_pass = acct

        Dim spell_num As String
        Dim cashamount, checkamount, totalamount As Double

        ' Both totals boxes must hold text that CDbl can parse. Cash 1500 and check 250.75 give a
        ' total of 1750.75, which is spelled and formatted below.
        cashamount = CDbl(TextBoxTotalCash.Text)
        checkamount = CDbl(TextBoxTotalCheck.Text)

        totalamount = cashamount + checkamount

        spell_num = SpellNumber(CStr(totalamount))

        ' Two decimals, a leading zero for amounts under one, and parentheses for negatives. Digit
        ' grouping follows the system setting, so 1750.75 shows as "1,750.75" under the usual
        ' settings.
        fPrintingCustomOR.total_amount_pass = FormatNumber(totalamount, 2, TriState.True, TriState.True, TriState.UseDefault)
        fPrintingCustomOR.total_cash_pass = TextBoxTotalCash.Text
        fPrintingCustomOR.total_check_pass = TextBoxTotalCheck.Text
        fPrintingCustomOR.amount_in_words_pass = spell_num
        fPrintingCustomOR.explanation_pass = TextBoxExplanation.Text
        fPrintingCustomOR.idtran_pass = IDTran

        ' Only the first check row's bank, branch, number and date are passed to the print form.
        If dgvCheck.Rows.Count > 0 Then
            Dim bank_name As String = dgvCheck.Rows(0).Cells("bankname").Value & ""
            Dim bank_branch As String = dgvCheck.Rows(0).Cells("branch").Value & ""
            Dim check_number As String = dgvCheck.Rows(0).Cells("check_number").Value & ""
            ' An empty check date stays empty, and any other date is shown as MM-dd-yyyy.
            Dim check_date As String = If(dgvCheck.Rows(0).Cells("check_date").Value & "" = "", "", Format(CDate(dgvCheck.Rows(0).Cells("check_date").Value & ""), "MM-dd-yyyy"))

            fPrintingCustomOR.bank_name_pass = bank_name
            fPrintingCustomOR.bank_branch_pass = bank_branch
            fPrintingCustomOR.check_number_pass = check_number
            fPrintingCustomOR.check_date_pass = check_date
        End If

        ' The detail grid itself is handed to the print form.
        fPrintingCustomOR.dgvTrandet_pass = dgvTranDet
        fPrintingCustomOR.Reprint_Status_pass = Reprint_Status
        If fPrintingCustomOR.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The reprint flag is set only once. The current header row is saved at once, and
            ' Reprint_Status then stops later prints from saving it again.
            If Reprint_Status = False Then
                If fPrintingCustomOR.Reprint_Return_Return Then
                    myDataSetTran.Tables(0).Rows(myBindingSourceTran.Position)("reprint") = True
                    myBindingSourceTran.EndEdit()
                    myAdapterTran.Update(myDataSetTran.Tables(0))

                    Reprint_Status = True
                End If
            End If
        End If

        btnAdd.Focus()
    End Sub

    Private Sub TextBoxSearch_TextChanged(sender As Object, e As EventArgs) Handles TextBoxSearch.TextChanged
        Dim searchtext As String = Trim(TextBoxSearch.Text.ToString)
        ' Doubling apostrophes keeps a typed quote from ending the string literal in the filter
        ' expression, and *, %, [ and ] are put in brackets so they match as plain text.
        searchtext = searchtext.Replace("'", "''")
        searchtext = EscapeLikeValue(searchtext)
        ' client_code and account_name match the text anywhere, while doc_num_loan must start with
        ' it.
        Me.myBindingSourceTranDet.Filter = "client_code LIKE '%" & searchtext & "%' or account_name LIKE '%" & searchtext & "%' or doc_num_loan LIKE '" & searchtext & "%' "
    End Sub

    Private Sub Item_Explanation()
        ' With an empty grid there is no current row to read, so the method returns early.
        If dgvTranDet.RowCount = 0 Then
            Exit Sub
        End If

        With dgvTranDet.CurrentRow
            ' The row's grid index is passed as the item number. Each text cell is joined with ""
            ' so a null value is passed as an empty string, while idtrandet is passed as it is.
            fItemExplanation.item_number_pass = .Index
            fItemExplanation.loan_ref_pass = .Cells("doc_num_loan").Value & ""
            fItemExplanation.account_ref_pass = .Cells("doc_num_ar").Value & ""
            fItemExplanation.client_code_pass = .Cells("client_code").Value & ""
            fItemExplanation.client_name_pass = .Cells("account_name").Value & ""
            fItemExplanation.gl4_code_pass = .Cells("gl4_code").Value & ""
            fItemExplanation.gl4_name_pass = .Cells("gl4_name").Value & ""
            fItemExplanation.debit_pass = .Cells("debit").Value & ""
            fItemExplanation.credit_pass = .Cells("credit").Value & ""
            fItemExplanation.idtrandet_pass = .Cells("idtrandet").Value
            fItemExplanation.ShowDialog()
        End With
    End Sub

End Class
