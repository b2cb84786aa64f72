' Handles document actions for the journal voucher: posting, setting or clearing the summary flag,
' filtering the detail grid, opening the line explanation and custom print dialogs, creating a
' numbered header with its first line, removing a line's reference, spelling an amount in words,
' and tagging a line to a released loan. Header data lives in myDataSetTran and detail lines in
' myDataSetTranDet, each shown through a binding source. Each change is committed the same way:
' EndEdit on the binding source, then the adapter's Update, then GetLastID right away when a new
' row's database id is needed. Most actions first require gbAdminStatus or AddRight, and the
' line-editing ones also stop when the Posted box is checked.
Imports MySql.Data.MySqlClient
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.Data.OleDb

Partial Public Class frmTranJournalVoucher

    ' (as in frmTranForwardBalance)
    ''' <summary>
    ''' Focus goes back to the Add button after posting.
    ''' </summary>
    Private Sub ButtonPost_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPost.Click
        PostTran()
        btnAdd.Focus()
    End Sub

    ' (as in frmTranCashCollectionReprint)
    Private Sub CheckBoxSummary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxSummary.Click
        ' Only an administrator can change the summary flag, and only when a document is loaded
        ' (IDTran is not zero).
        If Not gbAdminStatus Then Exit Sub
        If IDTran = 0 Then Exit Sub
        Try
            ' The box's current state picks the direction: when it reads checked, the user is
            ' asked to uncheck it, and when it reads unchecked, to check it; answering No leaves
            ' without saving.
            If CheckBoxSummary.Checked = True Then
                If MsgBox("Uncheck SUMMARY for this document?", vbYesNo + vbCritical, Me.Text) = vbYes Then
                    CheckBoxSummary.Checked = False
                    ' EndEdit pushes the box's value into the bound header row before Update
                    ' writes the header table, and UpdateReadOnlyStatus then refreshes which
                    ' controls stay editable for the new summary state.
                    Me.myBindingSourceTran.EndEdit()
                    Me.myAdapterTran.Update(myDataSetTran.Tables(0))
                    UpdateReadOnlyStatus()
                    MsgBox("Document was UN-SUMMARIZED.", MsgBoxStyle.Information, Me.Text)
                Else : Exit Sub
                End If
            Else
                If MsgBox("Check SUMMARY for this DOCUMENT?", vbYesNo + vbCritical, Me.Text) = vbYes Then
                    Me.Cursor = Cursors.WaitCursor
                    ' DoEvents lets the wait cursor appear before the save.
                    Application.DoEvents()
                    CheckBoxSummary.Checked = True
                    Me.myBindingSourceTran.EndEdit()
                    Me.myAdapterTran.Update(myDataSetTran.Tables(0))
                    UpdateReadOnlyStatus()
                    MsgBox("Document was SUMMARIZED.", MsgBoxStyle.Information, Me.Text)
                Else : Exit Sub
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Finally also runs on the Exit Sub paths inside Try, so the cursor is always
            ' restored.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ' (as in frmTranCashCollectionReprint)
    Private Sub TextBoxSearch_TextChanged(sender As Object, e As EventArgs) Handles TextBoxSearch.TextChanged
        Dim searchtext As String = Trim(TextBoxSearch.Text.ToString)
        ' Doubling apostrophes keeps a typed quote from ending the string literal in the filter
        ' expression, and *, %, [ and ] are put in brackets so they match as plain text.
        searchtext = searchtext.Replace("'", "''")
        searchtext = EscapeLikeValue(searchtext)
        ' client_code and account_name match anywhere in the value, while doc_num_loan matches
        ' only from its start: typing 12 finds loan 1203 but not 0120.
        Me.myBindingSourceTranDet.Filter = "client_code LIKE '%" & searchtext & "%' or account_name LIKE '%" & searchtext & "%' or doc_num_loan LIKE '" & searchtext & "%' "
    End Sub

    ' (as in frmTranCashCollectionReprint)
    Private Sub ToolStripButtonItemExplanation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonItemExplanation.Click
        Item_Explanation()
    End Sub

    ' (as in frmTranSalesJournal)
    Private Sub Item_Explanation()
        ' With no rows there is no current row to describe.
        If dgvTranDet.RowCount = 0 Then Exit Sub
        Dim row_active As DataGridViewRow
        row_active = dgvTranDet.CurrentRow
        ' item_number_pass receives the zero-based grid row index, not a database id.
        fItemExplanation.item_number_pass = row_active.Index
        ' Appending an empty string turns a DBNull cell into an empty string; idtrandet below is
        ' passed as the raw cell value without that conversion.
        fItemExplanation.loan_ref_pass = row_active.Cells("doc_num_loan").Value & ""
        fItemExplanation.account_ref_pass = row_active.Cells("doc_num_ar").Value & ""
        fItemExplanation.client_code_pass = row_active.Cells("client_code").Value & ""
        fItemExplanation.client_name_pass = row_active.Cells("account_name").Value & ""
        fItemExplanation.gl4_code_pass = row_active.Cells("gl4_code").Value & ""
        fItemExplanation.gl4_name_pass = row_active.Cells("gl4_name").Value & ""
        fItemExplanation.debit_pass = row_active.Cells("debit").Value & ""
        fItemExplanation.credit_pass = row_active.Cells("credit").Value & ""
        fItemExplanation.idtrandet_pass = row_active.Cells("idtrandet").Value
        fItemExplanation.ShowDialog()
        row_active = Nothing
    End Sub

    ' (as in frmTranForwardBalance)
    ''' <summary>
    ''' Creates the transaction header, records the document number as used, then adds a detail
    ''' item. If an exception occurs, the header row is removed from the local table.
    ''' </summary>
    Private Sub AddNewDocument_Auto(ByVal iddoc_num_pass As String, ByVal doc_num_pass As String)
        Dim drTran As DataRow = myDataSetTran.Tables(0).NewRow
        Dim drDocnumUsed As DataRow

        Try
            ' The empty Then branch means "continue": only an administrator or a user with the add
            ' right gets past this test.
            If gbAdminStatus = True Or AddRight Then
            Else
                Exit Sub
            End If
            ' drTran was made by NewRow but not yet added, so leaving here leaves the header table
            ' unchanged.
            If Trim(TextBoxStartingNumber.Text) = "" Then
                MsgBox("Please enter Starting number.", MsgBoxStyle.Information, Me.Text)
                ButtonStartingNumber.Focus()
                Exit Sub
            End If

            Dim docnum As String
            Dim iddocnum As String

            iddocnum = iddoc_num_pass
            docnum = doc_num_pass

            'Fill the necessary Fields:
            drTran("idproject") = ProjectID
            drTran("iddoc_num") = iddocnum
            drTran("idusers") = gsUserID
            drTran("iddoc_type") = DocType_ID
            ' Dated as Add New dates a new document: the system date.
            drTran("doc_date") = gsSystemDate
            drTran("cancelled") = False
            drTran("posted") = False
            ' date_created comes from the server clock, while doc_date is the system date held in
            ' gsSystemDate.
            drTran("date_created") = GetServerDate()
            drTran("update_tag") = False
            drTran("summary") = False
            drTran("reprint") = False

            ' The header is added and saved at once so the database assigns its id, which
            ' GetLastID reads right after the insert.
            myDataSetTran.Tables(0).Rows.Add(drTran)
            myBindingSourceTran.EndEdit()
            myAdapterTran.Update(myDataSetTran.Tables(0))

            Dim newIdTran As String

            newIdTran = GetLastID()

            'Update DocNumberUsed 
            drDocnumUsed = myDataSetDocNumUsed.Tables(0).NewRow

            drDocnumUsed("iddoc_num") = iddocnum
            drDocnumUsed("doc_num") = docnum
            drDocnumUsed("idproject") = ProjectID
            drDocnumUsed("iddoc_type") = DocType_ID
            drDocnumUsed("used") = True

            myDataSetDocNumUsed.Tables(0).Rows.Add(drDocnumUsed)
            myBindingSourceDocNumUsed.MoveLast()

            DocumentUsed(iddocnum)

            ' The first detail line is added only after the header exists in the database.
            AddTrandetItem()

            dgvTranDet.Focus()

        Catch ex As Exception
            MsgBox(ex.Message)
            ' A row that has not reached Rows.Add is Detached, and one already written by Update
            ' is no longer in Added state, so in both cases nothing is removed; only a header
            ' added but not yet saved is taken out.
            If drTran.RowState = DataRowState.Added Then
                myDataSetTran.Tables(0).Rows.Remove(drTran)
            End If
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ' (as in frmTranJournalVoucher_View)
    Private Sub ButtonPrintDocCustom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrintDocCustom.Click
        If Not (gbAdminStatus Or AddRight) Then Exit Sub
        ' At least one line is required, because the client code and name printed on the voucher
        ' come from the first grid row.
        If dgvTranDet.Rows.Count <= 0 Then Exit Sub

        fPrintingCustomJV.doc_num_pass = TextBoxDocNum.Text
        fPrintingCustomJV.doc_date_pass = DateTimePickerDocDate.Text

        Dim explanation As String = TextBoxExplanation.Text
        fPrintingCustomJV.explanation_pass = explanation

        Dim client_code As String
        client_code = dgvTranDet.Rows(0).Cells.Item("client_code").Value & ""

        Dim account_name As String
        account_name = dgvTranDet.Rows(0).Cells.Item("account_name").Value & ""

        fPrintingCustomJV.client_code_pass = client_code
        fPrintingCustomJV.account_name_pass = account_name

        Dim amount_in_words As String
        ' The total credit is the amount spelled out: 1,250.50 becomes 1250.5 and then One
        ' Thousand Two Hundred Fifty followed by "and 50/100 Pesos".
        amount_in_words = SpellNumber(CStr(CDbl(TextBoxTotalCredit.Text)))
        fPrintingCustomJV.amount_in_words_pass = amount_in_words

        fPrintingCustomJV.idtran_pass = IDTran
        fPrintingCustomJV.entered_by_pass = Trim(TextBoxUser.Text)
        fPrintingCustomJV.dgvTrandet_pass = dgvTranDet

        fPrintingCustomJV.ShowDialog()
    End Sub

    ''' <summary>
    ''' Removes the loan or account reference of the current line (the line and its amounts stay),
    ''' while the document is not posted.
    ''' </summary>
    Private Sub ToolStripButtonRemoveRef_Click(sender As Object, e As EventArgs) Handles ToolStripButtonRemoveRef.Click
        If gbAdminStatus = False And AddRight = False Then Exit Sub
        ' A posted document's lines keep their references.
        If CheckBoxPosted.Checked = True Then Exit Sub
        If dgvTranDet.CurrentRow Is Nothing Then Exit Sub
        Try
            With dgvTranDet.CurrentRow
                ' A line without idtrandet was never saved, so no stored link exists to delete.
                If IsDBNull(.Cells("idtrandet").Value) Then Exit Sub
                ' With neither a loan nor an account reference there is nothing to remove.
                If (.Cells("doc_num_loan").Value & "") = "" And (.Cells("doc_num_ar").Value & "") = "" Then Exit Sub
                If MsgBox("Remove the reference of this line?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) = MsgBoxResult.No Then Exit Sub
                If (.Cells("doc_num_loan").Value & "") <> "" Then
                    ' The stored loan link for this line id is deleted first, then the cell is
                    ' cleared; the account reference is handled the same way, and both go when
                    ' both are set.
                    TrandetLoanDelete(.Cells("idtrandet").Value)
                    .Cells("doc_num_loan").Value = DBNull.Value
                End If
                If (.Cells("doc_num_ar").Value & "") <> "" Then
                    TrandetAccountDelete(.Cells("idtrandet").Value)
                    .Cells("doc_num_ar").Value = DBNull.Value
                End If
            End With
            ' The cleared reference cells are written back to the detail table in one Update.
            myBindingSourceTranDet.EndEdit()
            myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' (as in frmTranCashCollection3)
    Public Function SpellNumber(ByVal MyNumber As String) As String
        Dim Temp As String = ""
        Dim Dollars As String = ""
        Dim Cents As String = ""
        Dim DecimalPlace As Integer
        Dim intCount As Integer
        ' Place is indexed by the three-digit group counter: group 1 (units) has no scale word,
        ' groups 2 to 5 get Thousand through Trillion, and later groups get none.
        Dim Place(9) As String
        Place(2) = " Thousand "
        Place(3) = " Million "
        Place(4) = " Billion "
        Place(5) = " Trillion "

        ' Str turns the numeric text into a number string with a leading space, which Trim
        ' removes; e.g. 1250.5 gives "1250.5".
        MyNumber = Trim(Str(MyNumber))
        DecimalPlace = InStr(MyNumber, ".")

        If DecimalPlace > 0 Then
            ' The cents are padded to two digits: ".5" becomes "50", and ".125" is cut to "12".
            Cents = Microsoft.VisualBasic.Left(Mid(MyNumber, DecimalPlace + 1) & "00", 2)
            MyNumber = Trim(Microsoft.VisualBasic.Left(MyNumber, DecimalPlace - 1))
        End If

        intCount = 1
        Do While MyNumber <> ""
            ' Groups of three digits are taken from the right and put in front of the words built
            ' so far: 1000500 gives Five Hundred, then an empty middle group with no scale word,
            ' then One Million in front.
            Temp = GetHundreds(Microsoft.VisualBasic.Right(MyNumber, 3))
            If Temp <> "" Then Dollars = Temp & Place(intCount) & Dollars
            If Len(MyNumber) > 3 Then
                MyNumber = Microsoft.VisualBasic.Left(MyNumber, Len(MyNumber) - 3)
            Else
                MyNumber = ""
            End If
            intCount = intCount + 1
        Loop

        Select Case Dollars
            ' A zero or empty whole part reads "No", so 0 gives "No Pesos Only".
            Case "" : Dollars = "No"
            Case "One" : Dollars = "One"
        End Select

        Select Case Cents
            ' With no decimal point, Cents stays empty and the words end in "Pesos Only".
            Case "" : Cents = " Pesos Only"
            Case "One" : Cents = " and One Cent Pesos"
            Case Else : Cents = " and " & Cents & "/100 Pesos"
        End Select

        ' and concatenate the Dollars and Cents parts.

        SpellNumber = Dollars + Cents
        Return SpellNumber

    End Function

    ' (as in frmTranCashCollection3)
    Public Function GetHundreds(ByVal MyNumber As String) As String
        Dim Result As String = ""
        ' A group of all zeros gives no words, so its scale word is skipped too.
        If Val(MyNumber) = 0 Then Return ""
        ' Left padding to three digits lets the hundreds, tens and ones be read by position: "7"
        ' becomes "007".
        MyNumber = Microsoft.VisualBasic.Right("000" & MyNumber, 3)
        ' Convert the hundreds place.
        If Mid(MyNumber, 1, 1) <> "0" Then
            Result = GetDigit(Mid(MyNumber, 1, 1)) & " Hundred "
        End If

        ' Convert the tens and ones place.
        If Mid(MyNumber, 2, 1) <> "0" Then
            ' A nonzero tens digit sends the last two digits to GetTens; otherwise only the ones
            ' digit is spelled, so "305" gives Three Hundred Five.
            Result = Result & GetTens(Mid(MyNumber, 2))
        Else
            Result = Result & GetDigit(Mid(MyNumber, 3))
        End If
        GetHundreds = Result
    End Function

    ' (as in frmTranCashCollection3)
    Public Function GetTens(ByVal TensText As String) As String
        Dim Result As String = "" ' Null out the temporary function value.
        ' A leading 1 means 10 to 19, each a single word; any other tens digit gives a tens word
        ' followed by the ones digit, e.g. "42" gives Forty Two.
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
            Result = Result & GetDigit(Microsoft.VisualBasic.Right(TensText, 1))
        End If
        GetTens = Result
    End Function

    ' (as in frmTranCashCollection3)
    Public Function GetDigit(ByVal Digit As String) As String
        ' Zero, and text that Val reads as zero, spell as nothing, so trailing zeros add no word.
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

    ' (as in frmTranWithdrawal's UpdateLoanReference: the line is tagged to a posted loan, with its
    ' interest and service fee lines)
    ''' <summary>
    ''' Points the current line at a released loan and adds one zero-amount line each for the loan's
    ''' interest and service fee accounts, when it has them. Focus then moves to credit.
    ''' </summary>
    Private Sub UpdateLoanPreviousBalance()
        Dim dt As New DataTable
        Dim myAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter
        Dim mycommand As New MySql.Data.MySqlClient.MySqlCommand
        Try
            ' Besides the rights check, a loaded document, an unposted state and at least one
            ' detail line are all required.
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub

            ' The binding position is used as an index into the table's Rows here and below, so
            ' the two are taken to be in the same order.
            If IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idcheck")) = False Then Exit Sub ' dont update if has check in

            '***********************************************************************
            '** interest and service fee
            '***********************************************************************
            Dim gl4 As String
            Dim ArrayIntSerItem As LOAN_PAYMENTS_ITEMS
            Dim lastId As String

            '***********************************************************************
            '** loan
            '***********************************************************************
            If fSelectLoanPostedRelease.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The index of the last grid row; it is compared with the binding position further
                ' down to tell whether the edited line is the last one.
                Dim rowcount As Integer = dgvTranDet.Rows.Count - 1

                Dim currrow As DataRow = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
                '***********************************************************************
                '** check returned values
                '***********************************************************************
                If fSelectLoanPostedRelease.Idloan_return = Nothing Then Exit Sub
                '***********************************************************************

                With currrow
                    If IsDBNull(.Item("doc_num_ar")) = False Then
                        '*************************************************************************************************
                        '* unpost account register because account will be replaced -->> will be posted again later
                        '*************************************************************************************************
                        TrandetAccountDelete(.Item("idtrandet"))
                        .Item("doc_num_ar") = Nothing
                    End If

                    .Item("idtran") = IDTran
                    .Item("doc_num_loan") = fSelectLoanPostedRelease.doc_num_return
                    .Item("idgl4") = fSelectLoanPostedRelease.Idgl4_return
                    .Item("idclient") = fSelectLoanPostedRelease.Idclient_return
                    .Item("client_code") = fSelectLoanPostedRelease.client_code_return
                    .Item("account_name") = fSelectLoanPostedRelease.client_name_return
                    .Item("gl4_code") = fSelectLoanPostedRelease.gl4_code_return
                    .Item("gl4_name") = fSelectLoanPostedRelease.gl4_name_return
                    ' The amounts are reset to zero so the user enters the credit on the loan line
                    ' afresh.
                    .Item("debit") = 0
                    .Item("credit") = 0

                    Dim isNewLine As Boolean = IsDBNull(.Item("idtrandet"))
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                    ' The line is saved above, before this call, so a new line already has its
                    ' database id when the loan posting is linked. A nonzero lastId is used;
                    ' otherwise the line's own idtrandet is used. A line saved before keeps its own
                    ' idtrandet: its save was an UPDATE and the last insert id is stale.
                    If isNewLine Then lastId = GetLastID() Else lastId = .Item("idtrandet")
                    If lastId <> 0 Then
                        TrandetLoanAdd(lastId, fSelectLoanPostedRelease.Idloan_return)
                    Else
                        TrandetLoanAdd(.Item("idtrandet"), fSelectLoanPostedRelease.Idloan_return)
                    End If

                    ' When the edited line is the last grid row, its local idtrandet is set to the
                    ' id used for the link, so later actions such as removing the reference see a
                    ' saved line.
                    If rowcount = myBindingSourceTranDet.Position Then .Item("idtrandet") = lastId
                End With
                '***********************************************************************

                gl4 = ""
                ' The loan's gl4 id is the key GetLoanInterest_ServiceFee uses to find the
                ' interest and service fee accounts.
                gl4 = fSelectLoanPostedRelease.Idgl4_return

                ArrayIntSerItem = New LOAN_PAYMENTS_ITEMS

                ArrayIntSerItem = GetLoanInterest_ServiceFee(gl4)

                '***********************************************************************
                '* ADD INTEREST ITEM IF CURRENT LOAN HAS INTEREST
                '***********************************************************************
                If ArrayIntSerItem.Interest_code <> "" Then
                    Dim interestrow As DataRow = myDataSetTranDet.Tables(0).NewRow
                    With interestrow

                        .Item("idtran") = IDTran
                        .Item("doc_num_loan") = fSelectLoanPostedRelease.doc_num_return
                        .Item("idgl4") = ArrayIntSerItem.Interest_id
                        .Item("idclient") = fSelectLoanPostedRelease.Idclient_return
                        .Item("client_code") = fSelectLoanPostedRelease.client_code_return
                        .Item("account_name") = fSelectLoanPostedRelease.client_name_return
                        .Item("gl4_code") = ArrayIntSerItem.Interest_code
                        .Item("gl4_name") = ArrayIntSerItem.Interest_name
                        .Item("debit") = 0
                        .Item("credit") = 0


                        ' The new line is added and saved at once so its database id can be read
                        ' before any other insert.
                        myDataSetTranDet.Tables(0).Rows.Add(interestrow)

                        myBindingSourceTranDet.EndEdit()
                        myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                        ' The new line is appended at the end, so MoveLast makes it current and
                        ' currrow is pointed at it instead of the loan line.
                        myBindingSourceTranDet.MoveLast()
                        currrow = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)

                        ' GetLastID must follow this line's own Update directly, before any other
                        ' insert.
                        lastId = GetLastID()

                        myBindingSourceTranDet.MoveLast()
                        If lastId <> 0 Then
                            TrandetLoanAdd(lastId, fSelectLoanPostedRelease.Idloan_return)
                        Else
                            TrandetLoanAdd(currrow.Item("idtrandet"), fSelectLoanPostedRelease.Idloan_return)
                        End If
                    End With
                    ' The id is also written into the local row so the line no longer reads as
                    ' unsaved.
                    currrow.Item("idtrandet") = lastId
                End If
                '***********************************************************************

                '***********************************************************************
                '* ADD SERVICE FEE ITEM IF CURRENT LOAN HAS SERVICE FEE
                '***********************************************************************
                If ArrayIntSerItem.Service_Fee_code <> "" Then
                    Dim servicefeerow As DataRow = myDataSetTranDet.Tables(0).NewRow
                    servicefeerow = myDataSetTranDet.Tables(0).NewRow

                    With servicefeerow
                        .Item("idtran") = IDTran
                        .Item("doc_num_loan") = fSelectLoanPostedRelease.doc_num_return
                        .Item("idgl4") = ArrayIntSerItem.Service_Fee_id
                        .Item("idclient") = fSelectLoanPostedRelease.Idclient_return
                        .Item("client_code") = fSelectLoanPostedRelease.client_code_return
                        .Item("account_name") = fSelectLoanPostedRelease.client_name_return
                        .Item("gl4_code") = ArrayIntSerItem.Service_Fee_code
                        .Item("gl4_name") = ArrayIntSerItem.Service_Fee_name
                        .Item("debit") = 0
                        .Item("credit") = 0

                        myDataSetTranDet.Tables(0).Rows.Add(servicefeerow)

                        myBindingSourceTranDet.EndEdit()
                        myAdapterTranDet.Update(myDataSetTranDet.Tables(0))


                        myBindingSourceTranDet.MoveLast()
                        currrow = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)

                        lastId = GetLastID()
                        myBindingSourceTranDet.MoveLast()
                        If lastId <> 0 Then
                            TrandetLoanAdd(lastId, fSelectLoanPostedRelease.Idloan_return)
                        Else
                            TrandetLoanAdd(currrow.Item("idtrandet"), fSelectLoanPostedRelease.Idloan_return)
                        End If
                    End With
                    currrow.Item("idtrandet") = lastId
                End If

                '***********************************************************************

                dgvTranDet.CurrentCell = dgvTranDet("credit", dgvTranDet.CurrentRow.Index)

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dt.Dispose()
            myAdapter.Dispose()
            mycommand.Dispose()
        End Try
    End Sub

End Class
