' Prints a sales journal voucher, spells amounts in words, and handles detail lines and their
' sales reference numbers. The print button collects header fields and the first detail row, turns
' the total debit into words through SpellNumber, and passes everything to a modal print form.
' SpellNumber splits the whole-number part into three-digit groups and hands each group to
' GetHundreds, which uses GetTens and GetDigit. The search box rewrites the filter of
' myBindingSourceTranDet, and CreateAdapterCommands_TranDet_PO builds an adapter that loads joined
' detail rows but writes back only trandet columns. Trandet_DRNum_Add and Trandet_PONum_Add each
' insert or update the trandet_sales row for a detail line through the shared connection myConn.
Imports MySql.Data.MySqlClient
Partial Public Class frmTranSalesJournal
    Inherits System.Windows.Forms.Form

    'adapters
    'datasets
    'bind source

    Private Sub ButtonPrintDocCustom_Click(sender As Object, e As EventArgs) Handles ButtonPrintDocCustom.Click
        ' Only admins or users with the add right may print; anyone else is turned away with no
        ' message.
        If Not (gbAdminStatus Or AddRight) Then
            Exit Sub
        End If

        ' With no detail lines there is no first row to read client data from, so printing stops
        ' here.
        If dgvTranDet.Rows.Count <= 0 Then
            Exit Sub
        End If

        Dim client_code, account_name, amount_in_words As String
        ' Client code and name come from the first detail row only; appending "" turns an empty
        ' cell into a string.
        client_code = dgvTranDet.Rows(0).Cells("client_code").Value & ""
        account_name = dgvTranDet.Rows(0).Cells("account_name").Value & ""
        fPrintingCustomJV.client_code_pass = client_code
        fPrintingCustomJV.account_name_pass = account_name
        ' CDbl needs the total box to hold a number; the Double goes into SpellNumber's String
        ' parameter, so 1234.5 is spelled "One Thousand Two Hundred Thirty Four and 50/100 Pesos".
        amount_in_words = SpellNumber(CDbl(TextBoxTotalDebit.Text))
        fPrintingCustomJV.amount_in_words_pass = amount_in_words
        fPrintingCustomJV.doc_num_pass = TextBoxDocNum.Text
        fPrintingCustomJV.doc_date_pass = DateTimePickerDocDate.Text
        Dim explanation As String = TextBoxExplanation.Text
        fPrintingCustomJV.explanation_pass = explanation
        fPrintingCustomJV.idtran_pass = IDTran
        fPrintingCustomJV.entered_by_pass = Trim(TextBoxUser.Text)
        ' The grid object itself is handed over, so the print form reads the detail lines from it.
        fPrintingCustomJV.dgvTrandet_pass = dgvTranDet
        fPrintingCustomJV.entered_by_pass = Trim(TextBoxUser.Text)
        ' ShowDialog blocks until the print form is closed.
        fPrintingCustomJV.ShowDialog()
    End Sub

    ''' <summary>
    ''' Spells an amount as words in pesos, with cents written as a fraction over 100. The
    ''' whole-number part is cut into three-digit groups from the right, and group n takes Place(n)
    ''' as its scale word.
    ''' </summary>
    Public Function SpellNumber(ByVal MyNumber As String) As String
        'For Advanced Users
        ' 
        ' You can Set a maximum of 99,999,999,999.99 in the MyNumber parameter
        '
        Dim Dollars, Cents, Temp As String
        Dim DecimalPlace, Count As Integer
        ' Place(1) is left as Nothing, so the lowest group gets no scale word; Place(6) to
        ' Place(9) are empty too.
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
            ' Digits after the point are padded with "00" and cut to two, so "1234.5" gives "50"
            ' and "1234.567" gives "56", truncated rather than rounded.
            Cents = Microsoft.VisualBasic.Left(Mid(MyNumber, DecimalPlace + 1) & "00", 2)
            MyNumber = Trim(Microsoft.VisualBasic.Left(MyNumber, DecimalPlace - 1))
        End If

        ' Count indexes Place: 1 for units, 2 for thousands, 3 for millions, and so on.
        Count = 1
        Do While MyNumber <> ""
            ' Each pass spells the rightmost three digits and puts them in front of the result, so
            ' "1234" gives "Two Hundred Thirty Four" and then "One Thousand " ahead of it. A zero
            ' group returns "" and adds no scale word, so 1000000 yields only "One Million ".
            Temp = GetHundreds(Microsoft.VisualBasic.Right(MyNumber, 3))
            If Temp <> "" Then Dollars = Temp & Place(Count) & Dollars
            ' Drops the three digits just spelled; a remainder of three digits or fewer ends the
            ' loop.
            If Len(MyNumber) > 3 Then
                MyNumber = Microsoft.VisualBasic.Left(MyNumber, Len(MyNumber) - 3)
            Else
                MyNumber = ""
            End If
            Count = Count + 1
        Loop

        ' Dollars is still Nothing when every group was zero, and VB compares Nothing as equal to
        ' "", so an amount of 0 reads "No Pesos Only".
        Select Case Dollars
            Case ""
                Dollars = "No"
            Case "One"
                Dollars = "One"
            Case Else
        End Select

        ' Cents stays Nothing when the number text has no decimal point, which gives " Pesos
        ' Only"; otherwise it holds two digits, shown for example as " and 50/100 Pesos".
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
        ' A zero or empty group returns "", which lets SpellNumber skip that group's scale word.
        If Val(MyNumber) = 0 Then Return ""
        ' Left-padding to three characters lets short leading groups be read by position, so "1"
        ' becomes "001" and "12" becomes "012".
        MyNumber = Microsoft.VisualBasic.Right("000" & MyNumber, 3)

        ' Convert the hundreds place.
        If Mid(MyNumber, 1, 1) <> "0" Then
            ' "300" gives "Three Hundred " with a trailing space, because the tens and ones add
            ' nothing.
            Result = GetDigit(Mid(MyNumber, 1, 1)) & " Hundred "
        End If

        ' Convert the tens and ones place.
        If Mid(MyNumber, 2, 1) <> "0" Then
            ' A nonzero tens digit sends the last two digits to GetTens so that 10 to 19 get their
            ' own words; otherwise only the ones digit is spelled, so "105" becomes "One Hundred
            ' Five".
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
        ' A leading 1 means the whole two-digit value picks a teen word, and no ones digit is
        ' added.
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
            ' For 20 to 99 the tens word ends in a space for the ones word, so "40" comes out as
            ' "Forty " and "47" as "Forty Seven".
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

    ''' <summary>
    ''' Maps one digit character to its word through Val; "0" or any other value gives "", so zeros
    ''' stay silent in GetHundreds and GetTens.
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
    Private Sub ToolStripButtonItemExplanation_Click(sender As Object, e As EventArgs) Handles ToolStripButtonItemExplanation.Click
        Item_Explanation()
    End Sub
    Private Sub Item_Explanation()
        If dgvTranDet.RowCount = 0 Then Exit Sub
        Dim row_active As DataGridViewRow
        ' CurrentRow is the row that holds the grid's current cell.
        row_active = dgvTranDet.CurrentRow
        ' The row's zero-based grid index is passed as the item number.
        fItemExplanation.item_number_pass = row_active.Index
        ' The loan and account document numbers come from the joined doc_num tables in the detail
        ' select; appending "" turns empty cells into strings.
        fItemExplanation.loan_ref_pass = row_active.Cells("doc_num_loan").Value & ""
        fItemExplanation.account_ref_pass = row_active.Cells("doc_num_ar").Value & ""
        fItemExplanation.client_code_pass = row_active.Cells("client_code").Value & ""
        fItemExplanation.client_name_pass = row_active.Cells("account_name").Value & ""
        fItemExplanation.gl4_code_pass = row_active.Cells("gl4_code").Value & ""
        fItemExplanation.gl4_name_pass = row_active.Cells("gl4_name").Value & ""
        fItemExplanation.debit_pass = row_active.Cells("debit").Value & ""
        fItemExplanation.credit_pass = row_active.Cells("credit").Value & ""
        ' idtrandet is passed as the raw cell value, with no "" appended.
        fItemExplanation.idtrandet_pass = row_active.Cells("idtrandet").Value
        fItemExplanation.ShowDialog()
        row_active = Nothing
    End Sub
    Private Sub TextBoxSearch_TextChanged(sender As Object, e As EventArgs) Handles TextBoxSearch.TextChanged
        Dim SearchString As String
        ' Doubling single quotes keeps the text inside the quoted literals of the filter
        ' expression, and *, %, [ and ] are put in brackets so they match as plain text.
        SearchString = Trim(TextBoxSearch.Text.ToString).Replace("'", "''")
        SearchString = EscapeLikeValue(SearchString)
        ' Client code and account name match anywhere in the text, but the loan document number
        ' matches only where it starts with the search text; the filter is rebuilt on every text
        ' change.
        myBindingSourceTranDet.Filter = "client_code LIKE '%" & SearchString & "%' or account_name LIKE '%" & SearchString & "%' or doc_num_loan LIKE '" & SearchString & "%' "
    End Sub

    Private Sub CheckBoxSummary_Click(sender As Object, e As EventArgs) Handles CheckBoxSummary.Click
        ' Only admins may toggle summary; posted documents are left alone, and an IDTran of 0
        ' means there is no saved header to update.
        If Not gbAdminStatus Then Exit Sub
        If CheckBoxPosted.Checked = True Then Exit Sub
        If IDTran = 0 Then Exit Sub
        Try
            ' The checkbox state read here sets the direction, and only a Yes answer writes the
            ' opposite value; a No answer leaves it as it was read.
            If CheckBoxSummary.Checked = True Then
                If MsgBox("Uncheck SUMMARY for this document?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Text) = MsgBoxResult.Yes Then
                    CheckBoxSummary.Checked = False
                    ' EndEdit commits the bound checkbox value into the header row so that Update
                    ' sends it to the database.
                    myBindingSourceTran.EndEdit()
                    myAdapterTran.Update(myDataSetTran.Tables(0))
                    UpdateReadOnlyStatus()
                    MsgBox("Document was UN-SUMMARIZED.", MsgBoxStyle.Information, Text)
                End If
            Else
                If MsgBox("Check SUMMARY for this DOCUMENT?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Text) = MsgBoxResult.Yes Then
                    Me.Cursor = Cursors.WaitCursor
                    ' DoEvents lets the wait cursor appear before the database update runs.
                    Application.DoEvents()
                    CheckBoxSummary.Checked = True
                    myBindingSourceTran.EndEdit()
                    myAdapterTran.Update(myDataSetTran.Tables(0))
                    UpdateReadOnlyStatus()
                    MsgBox("Document was SUMMARIZED.", MsgBoxStyle.Information, Text)
                End If
            End If
        Catch ex As Exception
            ' Errors are shown and then swallowed; the checkbox keeps whatever value it had when
            ' the failure happened.
            MsgBox(ex.Message)
        Finally
            ' The cursor is restored on every path, including a No answer and an error.
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Function CreateAdapterCommands_TranDet_PO() As MySqlDataAdapter
        ' The select uses LEFT JOINs to keep lines that have no client, account, loan or sales
        ' record, leaving those columns null; gl4_name falls back to the full name when short_name
        ' is null or empty.
        Dim MyAdapter As New MySqlDataAdapter
        'SELECT
        MyAdapter.SelectCommand = New MySqlCommand("SELECT dar.doc_num as doc_num_ar, dl.doc_num as doc_num_loan, c.client_code, c.account_name, g.gl4_code,IF((isnull(g.short_name) or g.short_name='') ,g.gl4_name,g.short_name) as gl4_name, td.idtrandet, td.idtran, td.idgl4, td.idclient, td.debit, td.credit,td.check_in, td.idcheck, l.idloan, ar.idaccount_register, tds.charge_num FROM trandet td LEFT JOIN client c ON td.idclient=c.idclient LEFT JOIN gl4 g ON td.idgl4=g.idgl4 LEFT JOIN trandet_account tda ON td.idtrandet = tda.idtrandet LEFT JOIN account_register ar ON tda.idaccount_register = ar.idaccount_register LEFT JOIN doc_num dar ON ar.iddoc_num = dar.iddoc_num LEFT JOIN trandet_loan tdl ON td.idtrandet = tdl.idtrandet LEFT JOIN loan l ON tdl.idloan = l.idloan LEFT JOIN doc_num dl ON l.iddoc_num = dl.iddoc_num LEFT JOIN trandet_sales tds ON td.idtrandet = tds.idtrandet WHERE td.idtran=@idtran", myConn)
        ' The source column has no effect on Fill, so the caller must set this parameter's Value
        ' before filling.
        MyAdapter.SelectCommand.Parameters.Add("@idtran", MySqlDbType.Int32, 4, "idtran")
        'INSERT
        MyAdapter.InsertCommand = New MySqlCommand("INSERT INTO trandet SET idtran=@idtran, idgl4=@idgl4, idclient=@idclient, debit=@debit, credit=@credit, check_in=@check_in, idcheck=@idcheck", myConn)
        ' Insert and Update write only trandet's own columns; joined values such as names,
        ' document numbers and charge_num are read-only here, and charge_num is written
        ' separately, as Trandet_DRNum_Add does.
        MyAdapter.InsertCommand.Parameters.Add("@idtran", MySqlDbType.Int32, 4, "idtran")
        MyAdapter.InsertCommand.Parameters.Add("@idgl4", MySqlDbType.Int32, 4, "idgl4")
        MyAdapter.InsertCommand.Parameters.Add("@idclient", MySqlDbType.Int32, 4, "idclient")
        MyAdapter.InsertCommand.Parameters.Add("@debit", MySqlDbType.Decimal, 14, "debit")
        MyAdapter.InsertCommand.Parameters.Add("@credit", MySqlDbType.Decimal, 14, "credit")
        MyAdapter.InsertCommand.Parameters.Add("@check_in", MySqlDbType.String, 1, "check_in")
        MyAdapter.InsertCommand.Parameters.Add("@idcheck", MySqlDbType.VarChar, 10, "idcheck")
        'UPDATE
        MyAdapter.UpdateCommand = New MySqlCommand("UPDATE trandet SET idtran=@idtran, idgl4=@idgl4, idclient=@idclient, debit=@debit, credit=@credit, check_in=@check_in, idcheck=@idcheck WHERE idtrandet=@idtrandet", myConn)
        ' Update and Delete find the row by idtrandet, and each parameter reads its source column
        ' from the DataRow being saved.
        MyAdapter.UpdateCommand.Parameters.Add("@idtrandet", MySqlDbType.Int32, 4, "idtrandet")
        MyAdapter.UpdateCommand.Parameters.Add("@idtran", MySqlDbType.Int32, 4, "idtran")
        MyAdapter.UpdateCommand.Parameters.Add("@idgl4", MySqlDbType.Int32, 4, "idgl4")
        MyAdapter.UpdateCommand.Parameters.Add("@idclient", MySqlDbType.Int32, 4, "idclient")
        MyAdapter.UpdateCommand.Parameters.Add("@debit", MySqlDbType.Decimal, 14, "debit")
        MyAdapter.UpdateCommand.Parameters.Add("@credit", MySqlDbType.Decimal, 14, "credit")
        MyAdapter.UpdateCommand.Parameters.Add("@check_in", MySqlDbType.String, 1, "check_in")
        MyAdapter.UpdateCommand.Parameters.Add("@idcheck", MySqlDbType.VarChar, 10, "idcheck")
        'DELETE
        MyAdapter.DeleteCommand = New MySqlCommand("DELETE FROM trandet WHERE idtrandet=@idtrandet", myConn)
        MyAdapter.DeleteCommand.Parameters.Add("@idtrandet", MySqlDbType.Int32, 4, "idtrandet")

        Return MyAdapter
    End Function

    ''' <summary>
    ''' Upserts a charge number for one detail line: it looks for a trandet_sales row with this
    ''' idtrandet, updates that row's charge_num if found, and otherwise inserts a new row.
    ''' </summary>
    Private Sub Trandet_DRNum_Add(idtrandet As String, DR_Num As String)
        Dim myConnection As MySqlCommand = New MySqlCommand
        Dim MyCommand As New MySqlDataAdapter
        Dim MyData As New DataTable
        Dim idres As String
        '---------------------------------------------------------------
        Try
            myConnection.Connection = myConn
            myConnection.CommandText = "SELECT idtrandet FROM trandet_sales WHERE idtrandet=@idtrandet"
            ' The same command object runs the later UPDATE or INSERT, so @idtrandet is already
            ' bound there and only @charge_num is added.
            myConnection.Parameters.AddWithValue("@idtrandet", idtrandet)
            MyCommand.SelectCommand = myConnection
            MyCommand.Fill(MyData)
            If (MyData.Rows.Count > 0) Then
                ' The id found is converted to String and compared with the argument, so 15 and
                ' "15" match.
                idres = MyData.Rows(0).Item("idtrandet")
                If idres = idtrandet Then
                    myConnection.CommandText = "UPDATE trandet_sales SET charge_num=@charge_num WHERE idtrandet=@idtrandet"
                    myConnection.Parameters.AddWithValue("@charge_num", DR_Num)
                    myConnection.ExecuteNonQuery()
                End If
            Else
                ' The new row sets only charge_num and idtrandet; a later Trandet_PONum_Add call
                ' finds this row and updates it rather than adding another.
                myConnection.CommandText = "INSERT INTO trandet_sales SET charge_num=@charge_num, idtrandet=@idtrandet"
                myConnection.Parameters.AddWithValue("@charge_num", DR_Num)
                myConnection.ExecuteNonQuery()
            End If
        Catch myerror As Exception
            ' Failures are shown in a message box and not passed back to the caller.
            MsgBox(myerror.Message)
        Finally
            ' The command, adapter and table are disposed on every path; myConn itself is not
            ' disposed here.
            myConnection.Dispose()
            MyCommand.Dispose()
            MyData.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Does the same upsert as Trandet_DRNum_Add but writes PO_Num into si_num. Both methods look
    ''' up the row by idtrandet, so calling both leaves charge_num and si_num on the same
    ''' trandet_sales row.
    ''' </summary>
    Public Sub Trandet_PONum_Add(idtrandet As String, PO_Num As String)
        Dim myConnection As MySqlCommand = New MySqlCommand
        Dim MyCommand As New MySqlDataAdapter
        Dim MyData As New DataTable
        Dim idres As String
        '---------------------------------------------------------------
        Try
            myConnection.Connection = myConn
            myConnection.CommandText = "SELECT idtrandet FROM trandet_sales WHERE idtrandet=@idtrandet"
            myConnection.Parameters.AddWithValue("@idtrandet", idtrandet)
            MyCommand.SelectCommand = myConnection
            MyCommand.Fill(MyData)
            If (MyData.Rows.Count > 0) Then
                idres = MyData.Rows(0).Item("idtrandet")
                If idres = idtrandet Then
                    ' Only si_num is changed, so a charge_num saved earlier for this line is kept.
                    myConnection.CommandText = "UPDATE trandet_sales SET si_num=@si_num WHERE idtrandet=@idtrandet"
                    myConnection.Parameters.AddWithValue("@si_num", PO_Num)
                    myConnection.ExecuteNonQuery()
                End If
            Else
                myConnection.CommandText = "INSERT INTO trandet_sales SET si_num=@si_num, idtrandet=@idtrandet"
                myConnection.Parameters.AddWithValue("@si_num", PO_Num)
                myConnection.ExecuteNonQuery()
            End If
        Catch myerror As Exception
            MsgBox(myerror.Message)
        Finally
            myConnection.Dispose()
            MyCommand.Dispose()
            MyData.Dispose()
        End Try
    End Sub

End Class
