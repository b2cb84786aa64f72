' Spells a numeric amount out in English words for pesos and cents, and edits the loan and account
' references of journal voucher detail lines. SpellNumber cuts the amount into three-digit groups
' from the right and hands each group to GetHundreds, which uses GetTens and GetDigit for the last
' two digits. ToolStripButtonRemoveRef_Click drops a line's loan or account link.
' UpdateLoanPreviousBalance ties the current line to a released loan and appends interest and
' service fee lines. Both editing routines work on the shared detail dataset, binding source and
' adapter, and stop when the document is posted or the user has neither admin status nor AddRight.
Imports MySql.Data.MySqlClient
Imports System.ComponentModel

Partial Public Class frmTranJournalVoucher_View

    ' (as in frmTranSalesJournal)
    Public Function SpellNumber(ByVal MyNumber As String) As String
        'For Advanced Users
        ' 
        ' You can Set a maximum of 99,999,999,999.99 in the MyNumber parameter
        '
        Dim Dollars, Cents, Temp As String
        ' Count indexes Place, one step per three-digit group, starting at 1 for the units group.
        Dim DecimalPlace, Count As Integer
        ' Place(1) is never assigned, so the units group gets no label, because concatenating
        ' Nothing adds nothing. Indexes 2 to 5 name the thousands to trillions groups, and indexes
        ' 6 to 9 stay empty.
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
            ' Cents keeps exactly two characters with no rounding. "1234.5" gives "5", padded to
            ' "500" and cut to "50". "1234.567" gives "56".
            Cents = Microsoft.VisualBasic.Left(Mid(MyNumber, DecimalPlace + 1) & "00", 2)
            ' From here MyNumber holds only the whole part, for example "1234".
            MyNumber = Trim(Microsoft.VisualBasic.Left(MyNumber, DecimalPlace - 1))
        End If

        ' Grouping starts at the units, so the first group spelled takes the empty Place(1) label.
        Count = 1
        ' Each pass spells the rightmost three digits and puts them in front of what is already
        ' built. For "1234", pass 1 spells "234" as "Two Hundred Thirty Four". Pass 2 spells "1"
        ' as "One" plus " Thousand ", which gives "One Thousand Two Hundred Thirty Four".
        Do While MyNumber <> ""
            Temp = GetHundreds(Microsoft.VisualBasic.Right(MyNumber, 3))
            ' A zero group returns "", so neither words nor a group name are added for it. For
            ' 1,000,000 the result is "One Million " with its trailing space.
            If Temp <> "" Then Dollars = Temp & Place(Count) & Dollars
            If Len(MyNumber) > 3 Then
                ' The last three characters are dropped. A group of three or fewer digits ends the
                ' loop on the next branch.
                MyNumber = Microsoft.VisualBasic.Left(MyNumber, Len(MyNumber) - 3)
            Else
                MyNumber = ""
            End If
            Count = Count + 1
        Loop

        ' With no whole part, for example "0.25", Dollars stays empty and becomes "No", so the
        ' result is "No and 25/100 Pesos".
        Select Case Dollars
            Case ""
                Dollars = "No"
            Case "One"
                Dollars = "One"
            Case Else
        End Select

        ' With no decimal point Cents is still Nothing, and VB string comparison treats Nothing as
        ' "", so " Pesos Only" is used. "1234.5" ends as "One Thousand Two Hundred Thirty Four and
        ' 50/100 Pesos".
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
        ' Val of an all-zero group is 0. The empty result tells SpellNumber to skip that group.
        If Val(MyNumber) = 0 Then Return ""
        ' Short groups are left-padded to three digits, so "7" becomes "007" and the Mid positions
        ' below line up.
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
    Public Function GetDigit(ByVal Digit As String) As String
        ' Val reads the single character. "0" or a non-digit falls to Case Else and gives "",
        ' which keeps a zero ones place silent.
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
    ' Converts a number from 10 to 99 into text. 
    Public Function GetTens(ByVal TensText As String) As String
        Dim Result As String
        Result = "" ' Null out the temporary function value.
        ' A leading 1 means a teen, which is looked up by the full two-digit value, so "13" gives
        ' "Thirteen" with no separate ones word.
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
            ' The tens word keeps a trailing space for the ones word. "40" gives "Forty " because
            ' GetDigit("0") is empty.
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
    ''' Removes the loan or account reference of the current line (the line and its amounts stay),
    ''' while the document is not posted.
    ''' </summary>
    Private Sub ToolStripButtonRemoveRef_Click(sender As Object, e As EventArgs) Handles ToolStripButtonRemoveRef.Click
        ' Only an admin or a user with AddRight may remove references.
        If gbAdminStatus = False And AddRight = False Then Exit Sub
        If CheckBoxPosted.Checked = True Then Exit Sub
        If dgvTranDet.CurrentRow Is Nothing Then Exit Sub
        Try
            With dgvTranDet.CurrentRow
                ' A line with no idtrandet has never been saved, so it has no stored links to
                ' remove.
                If IsDBNull(.Cells("idtrandet").Value) Then Exit Sub
                ' Appending "" reads DBNull as empty. The routine goes on only when the line holds
                ' a loan or an account document number.
                If (.Cells("doc_num_loan").Value & "") = "" And (.Cells("doc_num_ar").Value & "") = "" Then Exit Sub
                If MsgBox("Remove the reference of this line?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) = MsgBoxResult.No Then Exit Sub
                If (.Cells("doc_num_loan").Value & "") <> "" Then
                    ' The stored loan link is removed by the line's idtrandet before the cell is
                    ' cleared. A line holding both references loses both.
                    TrandetLoanDelete(.Cells("idtrandet").Value)
                    .Cells("doc_num_loan").Value = DBNull.Value
                End If
                If (.Cells("doc_num_ar").Value & "") <> "" Then
                    TrandetAccountDelete(.Cells("idtrandet").Value)
                    .Cells("doc_num_ar").Value = DBNull.Value
                End If
            End With
            ' EndEdit commits the grid edit so that Update writes the cleared reference cells. Any
            ' failure is shown as a message.
            myBindingSourceTranDet.EndEdit()
            myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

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
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If IDTran = 0 Then Exit Sub
            If CheckBoxPosted.Checked = True Then Exit Sub
            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then Exit Sub

            ' A line carrying a check is left unchanged.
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
                ' This is the index of the last grid row, taken before anything is added. It is
                ' compared with the position further down.
                Dim rowcount As Integer = dgvTranDet.Rows.Count - 1

                Dim currrow As DataRow = myDataSetTranDet.Tables(0).Rows(myBindingSourceTranDet.Position)
                '***********************************************************************
                '** check returned values
                '***********************************************************************
                If fSelectLoanPostedRelease.Idloan_return = Nothing Then Exit Sub
                '***********************************************************************

                With currrow
                    ' An existing account register link is removed first, because the line is
                    ' about to point at the loan instead.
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
                    ' Amounts are reset to zero. The user enters the amount afterward in the
                    ' credit cell that receives focus.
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

                    ' The new id is written back into the row only when the current line is the
                    ' grid's last row.
                    If rowcount = myBindingSourceTranDet.Position Then .Item("idtrandet") = lastId
                End With
                '***********************************************************************

                gl4 = ""
                gl4 = fSelectLoanPostedRelease.Idgl4_return

                ArrayIntSerItem = New LOAN_PAYMENTS_ITEMS

                ' The lookup uses the loan line's GL id. An empty code in the result means the
                ' loan has no such account and no line is added.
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
                        myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                        myBindingSourceTranDet.MoveLast()
                        ' After the add and save, MoveLast makes the new interest row current, and
                        ' currrow now refers to it, so the id below lands on that row.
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

                '***********************************************************************
                '* ADD SERVICE FEE ITEM IF CURRENT LOAN HAS SERVICE FEE
                '***********************************************************************
                If ArrayIntSerItem.Service_Fee_code <> "" Then
                    Dim servicefeerow As DataRow = myDataSetTranDet.Tables(0).NewRow
                    ' The service fee line follows the same save, read-id, link and write-back
                    ' order as the interest line. Afterward currrow refers to this last row.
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
