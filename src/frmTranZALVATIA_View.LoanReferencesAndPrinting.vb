' Adds the toolbar, printing and help handlers of a transaction form whose detail lines live in
' myDataSetTranDet, are shown in dgvTranDet through myBindingSourceTranDet, and are saved with
' myAdapterTranDet. Each editing handler first requires admin status or AddRight, a saved header
' (IDTran not 0) and an unposted document. It then changes the current line or appends lines and
' saves the whole table. A line's loan or account-register reference is kept as a separate link
' made by TrandetLoanAdd/TrandetAccountAdd and removed by TrandetLoanDelete/TrandetAccountDelete,
' keyed by idtrandet. For that reason a line is saved, and its new id read with GetLastID, before
' any link is written. Printing hands header fields, the first line's client and the total credit
' in words (SpellNumber with its helpers) to a modal print form, and the help buttons open or
' reuse MDI help windows found by caption.
Imports MySql.Data.MySqlClient
Imports System.ComponentModel

Partial Public Class frmTranZALVATIA_View

    ' (as in frmTranJournalVoucher_View)
    Private Sub ToolStripButtonGL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonGL.Click
        ' All guards live in UpdateGL, so the button does nothing on a posted document, without
        ' rights, or on a line that already has a GL account, check or reference.
        UpdateGL()
    End Sub

    ' (as in frmTranJournalVoucher_View)
    Private Sub ToolStripButtonClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonClient.Click
        ' UpdateClient decides whether the current line may take a client; the button itself has
        ' no checks.
        UpdateClient()
    End Sub

    ' (as in frmTranJournalVoucher_View)
    Private Sub ToolStripButtonLoanReleased_Click(sender As Object, e As EventArgs) Handles ToolStripButtonLoanReleased.Click
        ' UpdateLoanNewRelease appends lines copied from a selected loan's net proceeds rather
        ' than editing the current line.
        UpdateLoanNewRelease()
    End Sub

    ' (as in frmTranJournalVoucher_View)
    Private Sub ToolStripButtonF1Help_Click(sender As Object, e As EventArgs) Handles ToolStripButtonF1Help.Click
        F1Help()
    End Sub

    ' (as in frmTranJournalVoucher_View)
    Private Sub ToolStripButtonHotKeys_Click(sender As Object, e As EventArgs) Handles ToolStripButtonHotKeys.Click
        HotKeys()
    End Sub

    ' (as in frmTranJournalVoucher_View)
    Private Sub TextBoxExplanation_GotFocus(sender As Object, e As EventArgs) Handles TextBoxExplanation.GotFocus
        ' Only the box's appearance changes on focus; its text is untouched.
        ExplanationColor_GotFocus(TextBoxExplanation)
    End Sub

    ' (as in frmTranJournalVoucher_View)
    Private Sub TextBoxExplanation_LostFocus(sender As Object, e As EventArgs) Handles TextBoxExplanation.LostFocus
        ExplanationColor_LostFocus(TextBoxExplanation)
    End Sub

    ' (as in frmTranJournalVoucher_View)
    Private Sub DateTimePickerDocDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles DateTimePickerDocDate.Validating
        ' Whatever DateValidation returns replaces the picker value each time the picker
        ' validates; the event is never cancelled, so focus can always leave.
        DateTimePickerDocDate.Value = DateValidation(DateTimePickerDocDate.Value)
    End Sub

    ' (as in frmTranJournalVoucher_View)
    Private Sub ButtonPrintDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrintDoc.Click
        ' Printing needs admin status or AddRight, and a document with no detail lines prints
        ' nothing.
        If Not (gbAdminStatus Or AddRight) Then Exit Sub
        If dgvTranDet.Rows.Count <= 0 Then Exit Sub

        fPrintingCustomJV.doc_num_pass = TextBoxDocNum.Text
        fPrintingCustomJV.doc_date_pass = DateTimePickerDocDate.Text

        Dim explanation As String = TextBoxExplanation.Text
        fPrintingCustomJV.explanation_pass = explanation

        Dim client_code As String
        ' Client code and name are taken only from the first detail line; appending "" turns a
        ' DBNull cell into an empty string instead of raising a cast error.
        client_code = dgvTranDet.Rows(0).Cells.Item("client_code").Value & ""

        Dim account_name As String
        account_name = dgvTranDet.Rows(0).Cells.Item("account_name").Value & ""

        fPrintingCustomJV.client_code_pass = client_code
        fPrintingCustomJV.account_name_pass = account_name

        Dim amount_in_words As String
        ' The total text is parsed to Double and back to String so SpellNumber gets a plain
        ' number, e.g. "1,250.50" becomes "1250.5" and is spelled as One Thousand Two Hundred
        ' Fifty followed by " and 50/100 Pesos".
        amount_in_words = SpellNumber(CStr(CDbl(TextBoxTotalCredit.Text)))
        fPrintingCustomJV.amount_in_words_pass = amount_in_words

        fPrintingCustomJV.idtran_pass = IDTran
        fPrintingCustomJV.entered_by_pass = Trim(TextBoxUser.Text)
        fPrintingCustomJV.dgvTrandet_pass = dgvTranDet

        ' Modal, so this form waits until the print form is closed.
        fPrintingCustomJV.ShowDialog()
    End Sub

    ' (as in frmTranJournalVoucher_View)
    ''' <summary>
    ''' These focus handlers only change colours and leave the data untouched.
    ''' </summary>
    Private Sub dgvTranDet_LostFocus(sender As Object, e As EventArgs) Handles dgvTranDet.LostFocus
        ' Only the grid's header colour is reset; no cell or row changes.
        ColumnHeaderColor_LostFocus(dgvTranDet)
    End Sub

    ' (as in frmTranJournalVoucher_View)
    Private Sub UpdateClient()
        Try
            If Not (gbAdminStatus Or AddRight) Then Exit Sub
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked Then Exit Sub
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub
            ' A client is attached only to a line that already has a GL account; without one the
            ' user is told and nothing changes.
            If IsDBNull(dgvTranDet.CurrentRow.Cells.Item("idgl4").Value) Then
                MsgBox("Please enter a GL Account", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If
            ' A line already tied to an account-register or loan reference keeps its client; the
            ' reference has to be cleared first with the remove-reference button.
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells.Item("doc_num_ar").Value) Then Exit Sub
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells.Item("doc_num_loan").Value) Then Exit Sub

            If fSelectClient.ShowDialog = Windows.Forms.DialogResult.OK Then
                With dgvTranDet.CurrentRow
                    If Not IsDBNull(.Cells.Item("doc_num_loan").Value) Then
                        TrandetLoanDelete(.Cells.Item("idtrandet").Value)
                        .Cells.Item("doc_num_loan") = Nothing
                    End If
                    If Not IsDBNull(.Cells.Item("doc_num_ar").Value) Then
                        TrandetAccountDelete(.Cells.Item("idtrandet").Value)
                        .Cells.Item("doc_num_loan") = Nothing
                    End If

                    ' Values are written through the grid cells, and EndEdit then commits them to
                    ' the bound DataRow so the adapter's Update saves them.
                    .Cells.Item("idclient").Value = fSelectClient.Idclient_return
                    .Cells.Item("client_code").Value = fSelectClient.client_code_return
                    .Cells.Item("account_name").Value = fSelectClient.client_name_return
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                End With
                ' Focus moves to the credit cell of the same line so the amount can be typed next.
                dgvTranDet.CurrentCell = dgvTranDet.Item("credit", dgvTranDet.CurrentRow.Index)
            End If
        Catch ex As Exception
            ' Any error, database ones included, ends the method with a message; anything saved
            ' before the error stays saved.
            MsgBox(ex.Message)
        End Try

    End Sub

    ' (as in frmTranJournalVoucher_View)
    Private Sub UpdateLoanNewRelease()
        Dim dtLoan As New DataTable
        Dim adtLoan As New MySqlDataAdapter
        Dim cmd As New MySqlCommand
        Try
            If Not (gbAdminStatus Or AddRight) Then Exit Sub
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked Then Exit Sub

            ' An unsaved last row (no idtrandet yet, such as a line the user started but never
            ' saved) is dropped first so it is not saved together with the copied lines. The row
            ' is read by binding-source Position, which relies on the binding order matching the
            ' table order.
            If myDataSetTranDet.Tables(0).Rows.Count > 0 Then
                myBindingSourceTranDet.MoveLast()
                If IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idtrandet")) Then
                    myBindingSourceTranDet.RemoveCurrent()
                    dgvTranDet.Refresh()
                End If
            End If

            If fSelectLoanNewRelease.ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.Cursor = Cursors.WaitCursor
                ' DoEvents lets the wait cursor show before the query blocks the UI thread.
                Application.DoEvents()

                Dim idloan As String = ""
                idloan = fSelectLoanNewRelease.Idloan_return

                cmd.Connection = myConn
                ' Reads the selected loan's net-proceed lines. The LEFT JOINs keep lines that lack
                ' a GL account, client, previous loan or account register, leaving those columns
                ' NULL. The two doc_num joins supply the document numbers of the previous loan and
                ' of the account register.
                cmd.CommandText = "SELECT tn.idgl4,g.gl4_code, g.gl4_name, tn.idclient, " &
                                  "c.client_code, c.account_name, tn.debit, tn.credit, " &
                                  "dl.doc_num as doc_num_loan, da.doc_num as doc_num_ar, tn.idloan_previous, " &
                               "tn.idaccount_register " &
                               "FROM trandet_netproceed tn " &
                               "LEFT JOIN gl4 g ON tn.idgl4=g.idgl4 " &
                               "LEFT JOIN client c ON tn.idclient=c.idclient " &
                               "LEFT JOIN loan l ON tn.idloan_previous=l.idloan " &
                               "LEFT JOIN account_register a ON tn.idaccount_register=a.idaccount_register " &
                               "LEFT JOIN doc_num dl ON l.iddoc_num=dl.iddoc_num " &
                               "LEFT JOIN doc_num da ON a.iddoc_num=da.iddoc_num " &
                               "WHERE tn.idloan=@idloan"
                ' The loan id is sent as a parameter rather than joined into the SQL text.
                cmd.Parameters.AddWithValue("@idloan", idloan)

                adtLoan.SelectCommand = cmd
                adtLoan.Fill(dtLoan)

                With dtLoan
                    If .Rows.Count > 0 Then
                        Dim i As Integer
                        Dim idgl4, idclient, idloan_previous, idaccount_register As String
                        Dim gl4_code, gl4_name, client_code, account_name, doc_num_loan, doc_num_ar As String
                        Dim debit, credit As Double

                        For i = 0 To .Rows.Count - 1

                            ' These columns are read without appending "", so each must be
                            ' non-NULL. A NULL raises a cast error, the Catch reports it, and
                            ' lines copied before that row remain saved.
                            idgl4 = .Rows(i).Item("idgl4")
                            gl4_code = .Rows(i).Item("gl4_code")
                            gl4_name = .Rows(i).Item("gl4_name")

                            idclient = .Rows(i).Item("idclient")
                            client_code = .Rows(i).Item("client_code")
                            account_name = .Rows(i).Item("account_name")

                            debit = .Rows(i).Item("debit")
                            credit = .Rows(i).Item("credit")

                            ' The optional references do append "", so NULL becomes "", and ""
                            ' below means the line has no such reference.
                            idloan_previous = .Rows(i).Item("idloan_previous") & ""
                            doc_num_loan = .Rows(i).Item("doc_num_loan") & ""
                            idaccount_register = .Rows(i).Item("idaccount_register") & ""
                            doc_num_ar = .Rows(i).Item("doc_num_ar") & ""

                            Dim newRow As DataRow = myDataSetTranDet.Tables(0).NewRow
                            newRow.Item("idtran") = IDTran
                            ' Reference columns are filled only when the source line has that
                            ' reference, so the others stay DBNull on the new row.
                            If idloan_previous <> "" Then
                                newRow.Item("idloan") = idloan_previous
                                newRow.Item("doc_num_loan") = doc_num_loan
                            End If
                            If idaccount_register <> "" Then
                                newRow.Item("idaccount_register") = idaccount_register
                                newRow.Item("doc_num_ar") = doc_num_ar
                            End If
                            newRow.Item("idgl4") = idgl4
                            newRow.Item("gl4_code") = gl4_code
                            newRow.Item("gl4_name") = gl4_name
                            newRow.Item("idclient") = idclient
                            newRow.Item("client_code") = client_code
                            newRow.Item("account_name") = account_name
                            newRow.Item("debit") = debit
                            newRow.Item("credit") = credit

                            ' Each copied line is saved on its own so that GetLastID returns that
                            ' line's new id before its links are written. Saving all lines first
                            ' would leave only the last id readable.
                            myDataSetTranDet.Tables(0).Rows.Add(newRow)
                            myBindingSourceTranDet.EndEdit()
                            myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                            Dim newidtrandet As String = GetLastID()
                            ' The id string is compared numerically with 0; when GetLastID yields
                            ' 0, no loan or account link is written for that line, but the line
                            ' itself stays saved.
                            If newidtrandet <> 0 Then
                                If idloan_previous <> "" Then
                                    TrandetLoanAdd(newidtrandet, idloan_previous)
                                End If
                                If idaccount_register <> "" Then
                                    TrandetAccountAdd(newidtrandet, idaccount_register)
                                End If
                            End If
                        Next
                        ' After the loop the table is saved once more, then reloaded by
                        ' FillData_TranDet so the grid shows database ids and joined names, and
                        ' RefreshTotals recomputes the sums. For example, a loan with three
                        ' net-proceed lines, one of which has a previous loan, gives three new
                        ' lines and one TrandetLoanAdd call.
                        myBindingSourceTranDet.EndEdit()
                        myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                        FillData_TranDet(IDTran)
                        RefreshTotals()
                    End If
                End With
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Runs on every exit, including the early Exit Sub guards and errors, so the wait
            ' cursor is always reset.
            dtLoan.Dispose()
            adtLoan.Dispose()
            cmd.Dispose()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ' (as in frmTranJournalVoucher_View)
    Private Sub F1Help()
        Try
            ' An open help window is found by its caption, so a second press brings the existing
            ' window forward instead of opening a copy.
            For Each mdichild As Form In MDIParent1.MdiChildren
                If mdichild.Text = "How to Receive Collection" Then
                    mdichild.BringToFront()
                    Return
                End If
            Next

            Dim fhelp As New frmHelp
            ' The page is loaded from a folder under the application's startup path.
            fhelp.url_wp = Application.StartupPath & "\PelleBex Quick Reference\files\HowtoReceiveCollection.html"
            fhelp.Text = "How to Receive Collection"
            fhelp.MdiParent = MDIParent1
            fhelp.Show()
            fhelp.Focus()
            Return

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        For Each mdichild As Form In MDIParent1.MdiChildren
            If mdichild.Text = "Collection Hot Keys" Then
                mdichild.BringToFront()
                Return
            End If
        Next

    End Sub

    ' (as in frmTranJournalVoucher_View)
    Private Sub HotKeys()
        ' Same caption match as F1Help, so only one hot-key window is opened.
        For Each mdichild As Form In MDIParent1.MdiChildren
            If mdichild.Text = "Collection Hot Keys" Then
                mdichild.BringToFront()
                Return
            End If
        Next

        Dim fhelp As New frmHelp
        fhelp.url_wp = Application.StartupPath & "\PelleBex Quick Reference\files\CollectionHotKeys.html"
        fhelp.Text = "Collection Hot Keys"
        fhelp.MdiParent = MDIParent1
        fhelp.Show()
        fhelp.Focus()
        ' Focus goes to the embedded browser so keyboard scrolling works on the page at once.
        fhelp.WebBrowser1.Focus()

    End Sub

    ' (as in frmTranSalesJournal)
    Public Function SpellNumber(ByVal MyNumber As String) As String
        'For Advanced Users
        ' 
        ' You can Set a maximum of 99,999,999,999.99 in the MyNumber parameter
        '
        Dim Dollars, Cents, Temp As String
        Dim DecimalPlace, Count As Integer
        ' Place is indexed by the three-digit group counted from the right; Place(1) stays
        ' Nothing, so the lowest group gets no scale word.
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
            ' Cents keeps the first two digits after the point, padded with zeros: "1250.5" gives
            ' "50" and "10.125" gives "12", so extra digits are cut off, not rounded.
            Cents = Microsoft.VisualBasic.Left(Mid(MyNumber, DecimalPlace + 1) & "00", 2)
            MyNumber = Trim(Microsoft.VisualBasic.Left(MyNumber, DecimalPlace - 1))
        End If

        ' Count starts at the lowest group and rises by one per group, choosing Thousand, Million,
        ' Billion or Trillion.
        Count = 1
        Do While MyNumber <> ""
            ' Groups are taken three digits at a time from the right: "1250" gives "250", then
            ' "1".
            Temp = GetHundreds(Microsoft.VisualBasic.Right(MyNumber, 3))
            ' An all-zero group returns "" and adds no words or scale, so 1000000 becomes just
            ' "One Million ".
            If Temp <> "" Then Dollars = Temp & Place(Count) & Dollars
            If Len(MyNumber) > 3 Then
                MyNumber = Microsoft.VisualBasic.Left(MyNumber, Len(MyNumber) - 3)
            Else
                MyNumber = ""
            End If
            Count = Count + 1
        Loop

        ' A zero whole part is spelled "No": 0.75 arrives as ".75", the loop never runs, and the
        ' result is "No and 75/100 Pesos".
        Select Case Dollars
            Case ""
                Dollars = "No"
            Case "One"
                Dollars = "One"
            Case Else
        End Select

        ' Cents is still unset when the number has no decimal point, and it then matches "", so
        ' 500 gives "Five Hundred " followed by " Pesos Only".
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

    ' (as in frmTranSalesJournal)
    ' Converts a number from 100-999 into text 
    Public Function GetHundreds(ByVal MyNumber As String) As String
        Dim Result As String
        ' A group of "000" (or any value of zero) returns "", which is how SpellNumber skips empty
        ' groups.
        If Val(MyNumber) = 0 Then Return ""
        ' Pads on the left to exactly three digits, e.g. "5" becomes "005", so the fixed Mid
        ' positions below work.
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

    ' (as in frmTranSalesJournal)
    ' Converts a number from 10 to 99 into text. 
    Public Function GetTens(ByVal TensText As String) As String
        Dim Result As String
        Result = "" ' Null out the temporary function value.
        ' A leading 1 selects a teen word from the whole two-digit value. Any other leading digit
        ' gives a tens word followed by the spelled ones digit, e.g. "47" gives "Forty Seven".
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

    ' (as in frmTranSalesJournal)
    Public Function GetDigit(ByVal Digit As String) As String
        ' Zero or any non-digit gives "", so trailing zeros add no words, e.g. "50" is spelled
        ' "Fifty ".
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
            ' The same guards as the other editing handlers: rights, a saved header, an unposted
            ' document and at least one line.
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub

            If IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)("idcheck")) = False Then Exit Sub ' dont update if has check in

            '***********************************************************************
            '** interest and service fee
            '***********************************************************************
            Dim gl4 As String
            ' Filled later by GetLoanInterest_ServiceFee from the loan's GL account; an empty
            ' Interest_code or Service_Fee_code means the loan has no such account.
            Dim ArrayIntSerItem As LOAN_PAYMENTS_ITEMS
            Dim lastId As String

            '***********************************************************************
            '** loan
            '***********************************************************************
            If fSelectLoanPostedRelease.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Index of the last grid row, used later to tell whether the edited line is the
                ' last one.
                Dim rowcount As Integer = dgvTranDet.Rows.Count - 1

                ' The current line is taken from the data table at the binding-source position,
                ' not from the grid row.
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

                    ' The current line takes the chosen loan's document number, GL account and
                    ' client, with both amounts reset to zero so the user enters them afterwards.
                    .Item("idtran") = IDTran
                    .Item("doc_num_loan") = fSelectLoanPostedRelease.doc_num_return
                    .Item("idgl4") = fSelectLoanPostedRelease.Idgl4_return
                    .Item("idclient") = fSelectLoanPostedRelease.Idclient_return
                    .Item("client_code") = fSelectLoanPostedRelease.client_code_return
                    .Item("account_name") = fSelectLoanPostedRelease.client_name_return
                    .Item("gl4_code") = fSelectLoanPostedRelease.gl4_code_return
                    .Item("gl4_name") = fSelectLoanPostedRelease.gl4_name_return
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

                    ' When the edited line is the last grid row, the id used for the link is also
                    ' stored on the row in memory.
                    If rowcount = myBindingSourceTranDet.Position Then .Item("idtrandet") = lastId
                End With
                '***********************************************************************

                gl4 = ""
                ' The loan's GL account selects which interest and service fee accounts belong to
                ' it.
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


                        myDataSetTranDet.Tables(0).Rows.Add(interestrow)

                        myBindingSourceTranDet.EndEdit()
                        ' The same order as for the loan line: save, move to the appended last
                        ' row, read its new id, then link it to the loan.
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
                    ' The id is set on the in-memory row only; no Update follows here.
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
            ' Errors are only shown; lines and links saved before the error are kept.
            MsgBox(ex.Message)
        Finally
            dt.Dispose()
            myAdapter.Dispose()
            mycommand.Dispose()
        End Try
    End Sub

    ' (as in frmTranJournalVoucher_View)
    Private Sub UpdateGL()
        Try
            If Not (gbAdminStatus Or AddRight) Then Exit Sub
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked Then Exit Sub
            ' Only a line with no check, no loan or account reference, and no GL account yet can
            ' take a GL account here, so an existing account is never replaced by this button.
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub
            If Not IsDBNull(myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position).Item("idcheck")) Then Exit Sub
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells.Item("doc_num_ar").Value) Then Exit Sub
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells.Item("doc_num_loan").Value) Then Exit Sub
            If Not IsDBNull(dgvTranDet.CurrentRow.Cells.Item("gl4_code").Value) Then Exit Sub
            If fSelectGL.ShowDialog = Windows.Forms.DialogResult.OK Then
                With myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
                    If Not IsDBNull(.Item("doc_num_loan")) Then
                        TrandetLoanDelete(.Item("idtrandet"))
                        .Item("doc_num_loan") = Nothing
                    End If
                    If Not IsDBNull(.Item("doc_num_ar")) Then
                        TrandetAccountDelete(.Item("idtrandet"))
                        .Item("doc_num_loan") = Nothing
                    End If

                    ' A GL-only line carries no client, so the client id and names are cleared
                    ' along with both references.
                    .Item("idtran") = IDTran
                    .Item("doc_num_ar") = Nothing
                    .Item("doc_num_loan") = Nothing
                    .Item("idgl4") = fSelectGL.Idgl4_return
                    .Item("idclient") = DBNull.Value
                    .Item("client_code") = Nothing
                    .Item("account_name") = Nothing
                    .Item("gl4_code") = fSelectGL.gl4_code_return
                    .Item("gl4_name") = fSelectGL.gl4_name_return
                    myBindingSourceTranDet.EndEdit()
                    ' The first Update inserts a new row so the database assigns its key. GetLastID
                    ' then reads that key, and the second Update stores it on the row. Without it,
                    ' later edits and link deletions on this row would have no idtrandet.
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                    If IsDBNull(.Item("idtrandet")) Then .Item("idtrandet") = GetLastID()
                    myBindingSourceTranDet.EndEdit()
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                End With
                ' Focus moves to the credit cell so the amount can be typed next.
                dgvTranDet.CurrentCell = dgvTranDet.Item("credit", dgvTranDet.CurrentRow.Index)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Removes the loan or account reference of the current line (the line and its amounts stay),
    ''' while the document is not posted.
    ''' </summary>
    Private Sub ToolStripButtonRemoveRef_Click(sender As Object, e As EventArgs) Handles ToolStripButtonRemoveRef.Click
        If gbAdminStatus = False And AddRight = False Then Exit Sub
        If CheckBoxPosted.Checked = True Then Exit Sub
        ' These guards run before the Try, and CurrentRow is Nothing when the grid has no current
        ' line.
        If dgvTranDet.CurrentRow Is Nothing Then Exit Sub
        Try
            With dgvTranDet.CurrentRow
                ' A line that was never saved has no idtrandet, so it has no links to delete.
                If IsDBNull(.Cells("idtrandet").Value) Then Exit Sub
                ' Appending "" treats DBNull and an empty string alike as no reference.
                If (.Cells("doc_num_loan").Value & "") = "" And (.Cells("doc_num_ar").Value & "") = "" Then Exit Sub
                If MsgBox("Remove the reference of this line?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) = MsgBoxResult.No Then Exit Sub
                ' Each link is deleted in the database first, and then the cell is cleared; both
                ' kinds are removed when a line has both.
                If (.Cells("doc_num_loan").Value & "") <> "" Then
                    TrandetLoanDelete(.Cells("idtrandet").Value)
                    .Cells("doc_num_loan").Value = DBNull.Value
                End If
                If (.Cells("doc_num_ar").Value & "") <> "" Then
                    TrandetAccountDelete(.Cells("idtrandet").Value)
                    .Cells("doc_num_ar").Value = DBNull.Value
                End If
            End With
            ' EndEdit commits the cleared cells to the bound row, and Update saves them; the GL
            ' account, client and amounts are left as they were.
            myBindingSourceTranDet.EndEdit()
            myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' (as in frmTranJournalVoucher_View)
    Private Sub ButtonPrintSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrintSetup.Click
        ' Print setup is limited to admins, while printing itself also accepts AddRight.
        If Not gbAdminStatus Then Exit Sub
        ' The setup form is told which printing type its settings apply to.
        fPrintingSetupJV.printing_type_pass = "DM/CM"
        fPrintingSetupJV.ShowDialog()
    End Sub

End Class
