' Saves the cash-collection form's four edited tables through their adapters and posts loan
' payments as new trandet credit lines. It also spells a numeric total in words for receipts and
' opens helper dialogs for document numbers, clients, item explanations, help pages and custom
' receipt printing. Saving runs in a fixed order: header, details, checks, expenses. A detail row
' whose id is still null after its first write gets the id from GetLastID and is written again.
' SpellNumber drives GetHundreds, GetTens and GetDigit, which read the amount in three-digit
' groups. Many actions check admin or add rights first and return silently without them.
Imports MySql.Data.MySqlClient

Partial Public Class frmTranCashCollection
    Inherits System.Windows.Forms.Form

    'save
    Private Function SaveDataTable() As Boolean
        ' Becomes True as soon as any data set with pending changes has been written. An exception
        ' later in the sequence shows a message but keeps an earlier True, so True means something
        ' was written, not that all four writes finished. With nothing pending it stays False and
        ' no message or audit entry appears.
        Dim bReturn As Boolean = False
        Try
            Dim bHasNew As Boolean = False
            Dim status As String = ""
            Dim message As String = ""
            Dim valDate As String = ""
            Dim valNumber As String = ""

            ' The wait cursor is set and DoEvents lets the form repaint it before the blocking
            ' database calls; Finally restores the default cursor even on failure.
            Cursor = Cursors.WaitCursor
            Application.DoEvents()

            ' Validate and EndEdit commit any field or cell still being edited into its row;
            ' without them the last edit would not count in HasChanges and would not be saved.
            Me.Validate()
            myBindingSourceTran.EndEdit()
            myBindingSourceTranDet.EndEdit()
            myBindingSourceCheck.EndEdit()
            myBindingSourceExp.EndEdit()

            'save Tran
            If myDataSetTran.HasChanges Then
                ' The header table is written first, before details, checks and expenses.
                myAdapterTran.Update(myDataSetTran.Tables(0))
                bReturn = True
            End If

            'save TranDet
            If myDataSetTranDet.HasChanges Then
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                'find and set id
                Dim i As Integer = myBindingSourceTranDet.Find("idtrandet", System.DBNull.Value)
                If i >= 0 Then
                    ' The index i from the binding source is used as the grid row index. EndEdit
                    ' commits the new id and the second Update saves the changed row.
                    Dim idtrandet As String = GetLastID()
                    dgvTranDet.Rows.Item(i).Cells("idtrandet").Value = idtrandet
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                End If
                bReturn = True
            End If
            'save Check
            If myDataSetCheck.HasChanges Then
                myAdapterCheck.Update(myDataSetCheck.Tables(0))
                bReturn = True
            End If

            'save Exp
            If myDataSetExp.HasChanges Then
                myAdapterExp.Update(myDataSetExp.Tables(0))
                bReturn = True
            End If


            If bReturn Then
                ' The audit text for document number 123 is "#123 / " followed by the date as
                ' year, three-letter month and day. It is logged with status UPDATE and type OR.
                valDate = Format(DateTimePickerDocDate.Value, "yyyy-MMM-dd")
                valNumber = "#" & TextBoxDocNum.Text
                status = "UPDATE"
                message = valNumber & " / " & valDate
                Add_Audit_Trail(status, "OR", message)
                MsgBox("Save successful.", MsgBoxStyle.Information, Text)
            End If

        Catch ex As Exception
            ' ErrorMessage builds the text shown; the method then returns whatever bReturn held
            ' when the error happened.
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        Finally
            Cursor = Cursors.Default
        End Try
        Return bReturn
    End Function
    ''' <summary>
    ''' Inserts one credit line into trandet for the current IDTran, chosen by value. PRINCIPAL
    ''' posts to idgl4 itself. INTEREST and SERVICE FEE post to the account that GetInterestCode or
    ''' GetServiceCode returns for idgl4, and insert nothing when that lookup is empty. Any other
    ''' value inserts nothing. The method returns True unless an exception occurs, so a skipped
    ''' insert also returns True.
    ''' </summary>
    Private Function PriorityLoanPayment(ByVal value As String, ByVal idloan As String, ByVal idgl4 As String, ByVal idclient As String, ByVal payment As Double) As Boolean
        Dim mydatatable As New DataTable
        Dim myadapter As New MySqlDataAdapter
        Dim mycommand As New MySqlCommand
        Dim bReturn As Boolean = False

        Try
            Dim idtrandet As String = ""
            ' Debit is zero and check_in is 1 for every inserted line; the payment amount goes to
            ' credit.
            Dim debit As String = "0"
            Dim checkin As String = "1"

            mycommand.Connection = myConn

            Select Case value

                Case "PRINCIPAL"
                    mycommand.CommandText = "INSERT INTO trandet SET idtran=@idtran," & _
                    "idgl4=@idgl4,idclient=@idclient,debit=@debit," & _
                    "credit=@credit,check_in=@check_in"
                    mycommand.Parameters.AddWithValue("@idtran", IDTran)
                    mycommand.Parameters.AddWithValue("@idgl4", idgl4)
                    mycommand.Parameters.AddWithValue("@idclient", idclient)
                    mycommand.Parameters.AddWithValue("@debit", debit)
                    mycommand.Parameters.AddWithValue("@credit", payment)
                    mycommand.Parameters.AddWithValue("@check_in", checkin)
                    mycommand.ExecuteNonQuery()
                    ' The id from GetLastID is linked to idloan through Update_Trandet_Loan; an
                    ' empty id leaves the new row unlinked.
                    idtrandet = GetLastID()
                    If idtrandet <> "" Then
                        Update_Trandet_Loan(idtrandet, idloan)
                    End If

                Case "INTEREST"
                    Dim gl_code As String = ""
                    ' The interest account is derived from the loan's account, and an empty result
                    ' means no interest line is posted.
                    gl_code = GetInterestCode(idgl4)
                    If gl_code <> "" Then
                        mycommand.CommandText = "INSERT INTO trandet SET idtran=@idtran," & _
                        "idgl4=@idgl4,idclient=@idclient,debit=@debit," & _
                        "credit=@credit,check_in=@check_in"
                        mycommand.Parameters.AddWithValue("@idtran", IDTran)
                        mycommand.Parameters.AddWithValue("@idgl4", gl_code)
                        mycommand.Parameters.AddWithValue("@idclient", idclient)
                        mycommand.Parameters.AddWithValue("@debit", debit)
                        mycommand.Parameters.AddWithValue("@credit", payment)
                        mycommand.Parameters.AddWithValue("@check_in", checkin)
                        mycommand.ExecuteNonQuery()
                        idtrandet = GetLastID()
                        If idtrandet <> "" Then
                            Update_Trandet_Loan(idtrandet, idloan)
                        End If
                    End If

                Case "SERVICE FEE"
                    Dim gl_code As String = ""
                    ' Same pattern as INTEREST, with the service-fee account looked up from idgl4.
                    gl_code = GetServiceCode(idgl4)
                    If gl_code <> "" Then
                        mycommand.CommandText = "INSERT INTO trandet SET idtran=@idtran," & _
                        "idgl4=@idgl4,idclient=@idclient,debit=@debit," & _
                        "credit=@credit,check_in=@check_in"
                        mycommand.Parameters.AddWithValue("@idtran", IDTran)
                        mycommand.Parameters.AddWithValue("@idgl4", gl_code)
                        mycommand.Parameters.AddWithValue("@idclient", idclient)
                        mycommand.Parameters.AddWithValue("@debit", debit)
                        mycommand.Parameters.AddWithValue("@credit", payment)
                        mycommand.Parameters.AddWithValue("@check_in", checkin)
                        mycommand.ExecuteNonQuery()
                        idtrandet = GetLastID()
                        If idtrandet <> "" Then
                            Update_Trandet_Loan(idtrandet, idloan)
                        End If
                    End If

            End Select

            bReturn = True

        Catch ex As Exception
            ' The raw exception text is shown and False is returned. A row inserted before a
            ' failure in the linking step stays in the database.
            MsgBox(ex.Message)
        Finally
            mydatatable.Dispose()
            myadapter.Dispose()
            mycommand.Dispose()
        End Try
        Return bReturn
    End Function
    Private Sub ButtonCOHDebit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCOHDebit.Click

        ' Users without admin status get no response.
        If gbAdminStatus = False Then
            Exit Sub
        End If

        Dim mycommand As MySqlCommand
        mycommand = New MySqlCommand
        Try

            If fCOHInterface.ShowDialog = Windows.Forms.DialogResult.OK Then

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            mycommand.Dispose()
        End Try

    End Sub
    Private Sub ButtonPrintDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Turns an amount into words for receipts. The whole part is read three digits at a time from
    ''' the right, with place names added; the fraction becomes two digits over 100. Example: 1234.5
    ''' gives "One Thousand Two Hundred Thirty Four and 50/100 Pesos", and 7 gives "Seven Pesos
    ''' Only".
    ''' </summary>
    Public Function SpellNumber(ByVal MyNumber As String) As String
        Dim Dollars As String = ""
        Dim Cents As String = ""
        Dim Temp As String = ""
        Dim DecimalPlace, Count As Integer
        Dim place(9) As String
        Dim Word As String
        ' Group 1, the ones group, has no name, so place(1) is Nothing and adds nothing. Indexes 2
        ' to 5 name thousands through trillions.
        place(2) = " Thousand "
        place(3) = " Million "
        place(4) = " Billion "
        place(5) = " Trillion "
        ' Convert MyNumber to a string, trimming extra spaces.
        MyNumber = Trim(Str(MyNumber))

        ' Find decimal place.
        DecimalPlace = InStr(MyNumber, ".")

        ' If we find decimal place...
        If DecimalPlace > 0 Then
            ' Take the two digits of the cents
            Cents = Strings.Left(Mid(MyNumber, DecimalPlace + 1) & "00", 2)

            ' Strip off cents from remainder to convert.
            MyNumber = Trim(Strings.Left(MyNumber, DecimalPlace - 1))
        End If

        ' Count tracks which three-digit group is being read, starting with the ones group.
        Count = 1
        Do While MyNumber <> ""
            ' Convert last 3 digits of MyNumber to English dollars.
            Temp = GetHundreds(Strings.Right(MyNumber, 3))
            ' An all-zero group returns an empty string and is skipped together with its place
            ' name, so 1000000 gives One Million with no Thousand in between.
            If Temp <> "" Then Dollars = Temp & place(Count) & Dollars
            If Len(MyNumber) > 3 Then
                MyNumber = Strings.Left(MyNumber, Len(MyNumber) - 3)
            Else
                MyNumber = ""
            End If
            Count = Count + 1
        Loop

        ' An empty whole part becomes No, e.g. 0.25 reads "No and 25/100 Pesos".
        Select Case Dollars
            Case ""
                Dollars = "No"
            Case "One"
                Dollars = "One"
        End Select

        ' With no decimal point, Cents stays empty and the text ends in " Pesos Only". Otherwise
        ' the two digits print over 100, e.g. 1.05 gives " and 05/100 Pesos".
        Select Case Cents
            Case ""
                Cents = " Pesos Only"
            Case "One"
                Cents = " and One Cent Pesos"
            Case Else
                Cents = " and " & Cents & "/100 Pesos"
        End Select

        Word = Dollars & Cents
        SpellNumber = Word

    End Function
    ''' <summary>
    ''' Converts one group of up to three digit characters. A group whose Val is zero returns an
    ''' empty string. The text is left-padded with zeros to three characters, so "7" is read as
    ''' "007".
    ''' </summary>
    Public Function GetHundreds(ByVal MyNumber As String) As String
        Dim Result As String = ""
        If Val(MyNumber) = 0 Then Return ""
        MyNumber = Strings.Right("000" & MyNumber, 3)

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
    ''' <summary>
    ''' Expects two characters. A leading 1 picks the teen word from the whole value. Any other
    ''' leading digit picks the tens word and appends the ones word, so "47" gives "Forty Seven" and
    ''' "40" gives "Forty " with a trailing space.
    ''' </summary>
    Public Function GetTens(ByVal TensText As String) As String
        Dim Result As String
        Result = ""           ' Null out the temporary function value.
        If Val(Strings.Left(TensText, 1)) = 1 Then   ' If value between 10-19...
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
        Else                                 ' If value between 20-99...
            Select Case Val(Strings.Left(TensText, 1))
                Case 2 : Result = "Twenty "
                Case 3 : Result = "Thirty "
                Case 4 : Result = "Forty "
                Case 5 : Result = "Fifty "
                Case 6 : Result = "Sixty "
                Case 7 : Result = "Seventy "
                Case 8 : Result = "Eighty "
                Case 9 : Result = "Ninety "
            End Select
            Result = Result & GetDigit _
                (Strings.Right(TensText, 1))  ' Retrieve ones place.
        End If
        GetTens = Result
    End Function
    ''' <summary>
    ''' Maps one digit character to its word; 0 or a non-digit gives an empty string because Val
    ''' returns 0 for it.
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
    ''' <summary>
    ''' Shows the document-number picker for this form's document type. A picked number not yet in
    ''' myDataSetDocNumUsed is added as a new row marked used for the current project and made
    ''' current; one already there is just selected.
    ''' </summary>
    Private Sub SearchDocument()
        Try
            fSelectDocumentUsed.iddoc_type_pass = DocType_ID
            If fSelectDocumentUsed.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Find returns -1 when no row has that iddoc_num, and that leads to adding a new
                ' row.
                Dim irecordpos As Integer = myBindingSourceDocNumUsed.Find("iddoc_num", fSelectDocumentUsed.iddoc_num_return)

                If irecordpos < 0 Then

                    Dim mrow As DataRow = myDataSetDocNumUsed.Tables(0).NewRow
                    mrow.Item("iddoc_num") = fSelectDocumentUsed.iddoc_num_return
                    mrow.Item("doc_num") = fSelectDocumentUsed.doc_num_return
                    mrow.Item("idproject") = ProjectID
                    mrow.Item("iddoc_type") = DocType_ID
                    mrow.Item("used") = True
                    myDataSetDocNumUsed.Tables(0).Rows.Add(mrow)
                    myBindingSourceDocNumUsed.MoveLast()
                Else
                    myBindingSourceDocNumUsed.Position = irecordpos
                End If
                dgvTranDet.Focus()
            End If
        Catch ex As Exception
            ' The exception message is matched by text, so only messages containing Column or
            ' Duplicate get the shorter wording; anything else is shown raw.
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
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        UpdateClient()
    End Sub
    ''' <summary>
    ''' Replaces the client on the current detail row with the one picked in fSelectClient. It
    ''' returns without change when the user has neither admin nor add rights, no transaction is
    ''' loaded (IDTran 0), the transaction is posted, there are no detail rows, or the current row
    ''' already has an account or loan reference.
    ''' </summary>
    Private Sub UpdateClient()
        Try

            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If

            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub

            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub
            If IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_ar").Value) = False Then Exit Sub
            If IsDBNull(dgvTranDet.CurrentRow.Cells("doc_num_loan").Value) = False Then Exit Sub

            If fSelectClient.ShowDialog = Windows.Forms.DialogResult.OK Then
                With dgvTranDet.CurrentRow
                    'if update client trandet was handled by pawnshop, delete trandet_loan
                    If Not IsDBNull(.Cells("doc_num_loan").Value) Then
                        TrandetLoanDelete(.Cells("idtrandet").Value)
                        .Cells("doc_num_loan") = Nothing
                    End If


                    If Not IsDBNull(.Cells("doc_num_ar").Value) Then
                        TrandetAccountDelete(.Cells("idtrandet").Value)
                        .Cells("doc_num_loan") = Nothing
                    End If

                    .Cells("idclient").Value = fSelectClient.Idclient_return
                    .Cells("client_code").Value = fSelectClient.client_code_return
                    .Cells("account_name").Value = fSelectClient.client_name_return
                End With
                ' After the client is set, the current cell moves to gl4_code on the same row.
                dgvTranDet.CurrentCell = dgvTranDet.Item("gl4_code", dgvTranDet.CurrentRow.Index)

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    'others
    Private Sub ShortCutKeys()
        ' Only one hot-keys window is kept. An open MDI child with this exact title is brought
        ' forward instead, which relies on the Text set below matching it.
        For Each ChildForm As Form In MDIParent1.MdiChildren
            If ChildForm.Text = "Collection Hot Keys" Then
                ChildForm.BringToFront()
                Exit Sub
            End If
        Next
        Dim f2 As New frmHelp
        ' The page path is built from the application's startup folder. The browser control is
        ' focused after Show, since focus can only move to a control on a visible form.
        f2.url_wp = Application.StartupPath & "\PelleBex Quick Reference\files\CollectionHotKeys.html"
        f2.Text = "Collection Hot Keys"
        f2.MdiParent = MDIParent1
        f2.Show()
        f2.Focus()
        f2.WebBrowser1.Focus()
    End Sub
    Private Sub F1Help()
        Try
            ' Same single-window rule as ShortCutKeys, keyed on the help window's title. The Exit
            ' Sub after Show keeps the success path out of the code that follows the Try.
            For Each ChildForm As Form In MDIParent1.MdiChildren
                If ChildForm.Text = "Help - Cash Collection" Then
                    ChildForm.BringToFront()
                    Exit Sub
                End If
            Next
            Dim f2 As New frmHelp
            f2.url_wp = Application.StartupPath & "\PelleBex Reference Manual\Cash Collection.html"
            f2.Text = "Help - Cash Collection"
            f2.MdiParent = MDIParent1
            f2.Show()
            f2.Focus()
            Exit Sub

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' This is reached only when opening the help window failed. An already open hot-keys
        ' window is then brought forward.
        For Each ChildForm As Form In MDIParent1.MdiChildren
            If ChildForm.Text = "Collection Hot Keys" Then
                ChildForm.BringToFront()
                Exit Sub
            End If
        Next
    End Sub
    Private Sub ToolStripButtonF1Help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonF1Help.Click
        F1Help()
    End Sub
    Private Sub ToolStripButtonHotKeys_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonHotKeys.Click
        ShortCutKeys()
    End Sub
    Private Sub FillData_OtherCash()
        ' Loads the project's bank accounts (bank = '1') into ComboBoxOtherCash. Each shows its
        ' short name when one is set and its full account name otherwise, with idgl4 as the value.
        Dim mycommand As New MySqlCommand
        Dim mydataset As New DataSet
        Dim myadapter As New MySqlDataAdapter
        Try
            mycommand.Connection = myConn
            ' Clearing the tables before Fill makes a reload replace the "othercash" table, so
            ' Tables(0) is that table. The combo is rebound only when rows came back; with none it
            ' keeps its previous binding.
            myDataSetOtherCash.Tables.Clear()
            mycommand.CommandText = "SELECT idgl4, gl4_code, IF(short_name='' or isnull(short_name),gl4_name,short_name) as gl_name FROM gl4 WHERE idproject=@idproject AND bank='1' ORDER BY gl4_code"
            mycommand.Parameters.AddWithValue("@idproject", ProjectID)

            myDataSetOtherCash.Tables.Clear()
            myAdapterOtherCash.SelectCommand = mycommand

            myAdapterOtherCash.Fill(myDataSetOtherCash, "othercash")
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
    ''' <summary>
    ''' Fills fPrintingCustomOR with the receipt data and shows it modally. Plan B users get a
    ''' notice instead, and users without admin or add rights get no response.
    ''' </summary>
    Private Sub ButtonCustomPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCustomPrint.Click
        If gsSubscription_Plan = "B" Then
            MsgBox("Not Available for Free Plan." & vbCrLf & "Please subscribe.", MsgBoxStyle.Information, Text)
            Exit Sub
        End If

        If gbAdminStatus = False And AddRight = False Then
            Exit Sub
        End If

        Dim account_name As String
        Dim cash As Double
        Dim check As Double
        Dim total_amount As Double
        Dim total_amount_in_words As String
        Dim bank_name As String
        Dim bank_branch As String
        Dim check_number As String
        Dim check_date As String

        If dgvTranDet.Rows.Count <= 0 Then Exit Sub

        fPrintingCustomOR.doc_num_pass = TextBoxDocNum.Text
        fPrintingCustomOR.doc_date_pass = DateTimePickerDocDate.Text
        ' The client code and account name come from the first detail row only.
        account_name = dgvTranDet.Rows(0).Cells("account_name").Value
        fPrintingCustomOR.client_code_pass = dgvTranDet.Rows(0).Cells("client_code").Value
        fPrintingCustomOR.account_name_pass = account_name

        ' The cash and check totals are read from the text boxes and converted to Double. For
        ' example, 1200 cash plus 34.5 check gives 1234.5, which is formatted to two decimals with
        ' negatives in parentheses and spelled as "One Thousand Two Hundred Thirty Four and 50/100
        ' Pesos".
        cash = TextBoxTotalCash.Text
        check = TextBoxTotalCheck.Text
        total_amount = cash + check
        total_amount_in_words = SpellNumber(total_amount)
        fPrintingCustomOR.total_amount_pass = FormatNumber(total_amount, 2, True, True)
        fPrintingCustomOR.total_cash_pass = TextBoxTotalCash.Text
        fPrintingCustomOR.total_check_pass = TextBoxTotalCheck.Text
        fPrintingCustomOR.amount_in_words_pass = total_amount_in_words
        fPrintingCustomOR.explanation_pass = TextBoxExplanation.Text
        fPrintingCustomOR.idtran_pass = IDTran

        'check
        If dgvCheck.Rows.Count > 0 Then
            bank_name = dgvCheck.Rows(0).Cells("bankname").Value & ""
            bank_branch = dgvCheck.Rows(0).Cells("branch").Value & ""
            check_number = dgvCheck.Rows(0).Cells("check_number").Value & ""
            check_date = If(dgvCheck.Rows(0).Cells("check_date").Value & "" = "", "", Format(CDate(dgvCheck.Rows(0).Cells("check_date").Value & ""), "MM-dd-yyyy"))
            fPrintingCustomOR.bank_name_pass = bank_name
            fPrintingCustomOR.bank_branch_pass = bank_branch
            fPrintingCustomOR.check_number_pass = check_number
            fPrintingCustomOR.check_date_pass = check_date

        End If
        ' The grid object itself is handed to the print form, so that form reads the live rows.
        fPrintingCustomOR.dgvTrandet_pass = dgvTranDet

        fPrintingCustomOR.ShowDialog()

        btnAdd.Focus()
    End Sub
    'search data
    Private Sub TextBoxSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxSearch.TextChanged

        ' Single quotes are doubled so the text stays one literal in the DataView filter, e.g.
        ' O'Neil becomes O''Neil, and *, %, [ and ] are put in brackets to match as plain text.
        Dim search As String = Trim(TextBoxSearch.Text.ToString).Replace("'", "''")
        search = EscapeLikeValue(search)

        ' client_code and account_name match anywhere in their text, while doc_num_loan matches
        ' only at its start.
        myBindingSourceTranDet.Filter = "client_code LIKE '%" & search & "%' or account_name LIKE '%" & search & "%' or doc_num_loan LIKE '" & search & "%' "

    End Sub
    'item explanation 
    Private Sub Item_Explanation()
        ' Copies the current detail row into fItemExplanation and shows it modally. Reference,
        ' code, name and amount cells get an empty string appended so DBNull becomes text, while
        ' idtrandet is passed as its raw value.
        If dgvTranDet.RowCount = 0 Then Exit Sub

        With dgvTranDet.CurrentRow


            ' Index is the row's position in the grid, counted from 0.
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
    Private Sub ToolStripButtonItemExplanation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonItemExplanation.Click
        Item_Explanation()
    End Sub
    'update gl
    Private Sub ToolStripButtonEditGL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonEditGL.Click
        UpdateGL_Only()
    End Sub
End Class
