' Loads, saves, posts, unposts and deletes one document held in the form's shared adapter, data
' set and binding source, and reads an interest total from posted lines. RefreshData is the entry
' point: it fills the document by iddoc_num, labels the twelve month columns and fills dividends
' only when IDTran is non-zero, then refreshes totals, button state and the locked parameters.
' Save, post and delete all commit pending edits with EndEdit before calling the adapter's Update.
' The posted checkbox gates every write: Posted_ButtonStatus disables the buttons, and the
' handlers exit early when it is checked.
Imports MySql.Data.MySqlClient
Imports System.Runtime.InteropServices

Partial Public Class frmPatRefComputation
    Inherits System.Windows.Forms.Form

    Private Sub RefreshData()
        Try 'This is the master procedure for opening a document
            'Everything must be handled inside a master Try-Catch
            lblProgress1.Text = "Loading. Please wait..."
            Me.Cursor = Cursors.WaitCursor
            ' DoEvents lets the label and wait cursor repaint before the blocking load starts.
            Application.DoEvents()

            ' IDTran stays 0 when no document was found, so the month headers and dividend fill
            ' below are skipped while totals and button state still refresh.
            FillData_Tran(iddoc_num)

            'The code below will run if a document has been selected
            If IDTran <> 0 Then

                Dim ArrayMonthEndDate(12) As String

                'insert value here
                ArrayMonthEndDate(1) = Format(LastDayOfMonth(dtMonthEndDate.Value), "yyyy-MM-dd")
                ArrayMonthName(1) = dtMonthEndDate.Value.ToString("MMM").ToUpper
                ' Entry 1 is the picker's own month and entry i is i-1 months later. For example,
                ' a picker in November gives mon1 NOV, mon2 DEC and mon3 JAN.
                For i As Integer = 2 To 12
                    ArrayMonthEndDate(i) = Format(LastDayOfMonth(dtMonthEndDate.Value.AddMonths(i - 1)), "yyyy-MM-dd")
                    ArrayMonthName(i) = dtMonthEndDate.Value.AddMonths(i - 1).ToString("MMM").ToUpper
                Next

                dgvData.Columns("mon1").HeaderText = ArrayMonthName(1)
                dgvData.Columns("mon2").HeaderText = ArrayMonthName(2)
                dgvData.Columns("mon3").HeaderText = ArrayMonthName(3)
                dgvData.Columns("mon4").HeaderText = ArrayMonthName(4)
                dgvData.Columns("mon5").HeaderText = ArrayMonthName(5)
                dgvData.Columns("mon6").HeaderText = ArrayMonthName(6)
                dgvData.Columns("mon7").HeaderText = ArrayMonthName(7)
                dgvData.Columns("mon8").HeaderText = ArrayMonthName(8)
                dgvData.Columns("mon9").HeaderText = ArrayMonthName(9)
                dgvData.Columns("mon10").HeaderText = ArrayMonthName(10)
                dgvData.Columns("mon11").HeaderText = ArrayMonthName(11)
                dgvData.Columns("mon12").HeaderText = ArrayMonthName(12)

                FillData_Dividend()
            End If

            ' These run even when no document is loaded, so the buttons and the locked parameter
            ' group always match the checkbox.
            RefreshTotals()
            Posted_ButtonStatus()
            Disable_Parameters()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Runs on success and on error, so the label and cursor never stay in the loading
            ' state.
            lblProgress1.Text = "Progress"
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub SaveDocument()
        Try
            ' EndEdit pushes the control's pending edit into the row; without it HasChanges could
            ' miss the last typed value.
            myBindingSourceTran.EndEdit()

            ' With no changes there is no Update call and no message.
            If myDataSetTran.HasChanges() Then
                myAdapterTran.Update(myDataSetTran.Tables(0))
                MsgBox("Save successful.", vbInformation, Me.Text)
            End If

        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly)
        End Try
    End Sub
    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        ' A posted document or an empty form is never written.
        If CheckBoxPosted.Checked = True Then Exit Sub
        If IDTran = 0 Then Exit Sub
        Call SaveDocument()
    End Sub
    ''' <summary>
    ''' Removes every div_det row for the given id. Any exception is passed on to the caller, so
    ''' the caller can tell whether rows were deleted.
    ''' </summary>
    Private Sub Delete_Dividend_Details(ByVal iddividend As String)
        Dim myCommand As New MySqlCommand
        Try
            myCommand.Connection = myConn
            myCommand.CommandText = "DELETE FROM div_det WHERE iddividend=@iddividend"
            myCommand.Parameters.AddWithValue("@iddividend", iddividend)
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
            Throw
        Finally
        End Try
    End Sub
    Private Sub TextBoxAllocatedIncome_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxAllocatedIncome.KeyPress
        ' A '.' (Chr 46) is refused as the first character and refused if one is already present.
        ' Digits and control keys such as backspace pass.
        If CType(sender, TextBox).Text = String.Empty And e.KeyChar = Chr(46) Then
            e.Handled = True
        ElseIf CType(sender, TextBox).Text.Contains(Chr(46)) And e.KeyChar = Chr(46) Then
            e.Handled = True
        ElseIf Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = Chr(46)) Then
            e.Handled = True
        End If
    End Sub
    Private Sub Posted_ButtonStatus()
        ' One flag sets all three buttons, so a posted document cannot be deleted, saved or
        ' processed until it is unposted.
        If CheckBoxPosted.Checked = True Then
            ButtonDelete.Enabled = False
            ButtonSave.Enabled = False
            btnProcess.Enabled = False
        Else
            ButtonDelete.Enabled = True
            ButtonSave.Enabled = True
            btnProcess.Enabled = True
        End If
    End Sub
    Private Sub PostDividend()
        Try
            If CheckBoxPosted.Checked = True Then
                If MsgBox("Do you want to UNPOST this document?" _
                     , MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text) = MsgBoxResult.Yes Then

                    ' The checkbox is changed before EndEdit, so any binding on it reaches the row
                    ' before Update writes the table.
                    CheckBoxPosted.Checked = False
                    myBindingSourceTran.EndEdit()
                    myAdapterTran.Update(myDataSetTran.Tables(0))
                    Posted_ButtonStatus()

                    MsgBox("Dividend UN-Posted", MsgBoxStyle.Information)
                End If
            Else
                If MsgBox("Do you want to POST this document?" _
                     , MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text) = MsgBoxResult.Yes Then

                    CheckBoxPosted.Checked = True
                    myBindingSourceTran.EndEdit()
                    myAdapterTran.Update(myDataSetTran.Tables(0))
                    Posted_ButtonStatus()

                    MsgBox("Dividend Posted", MsgBoxStyle.Information)
                End If
            End If
        Catch ex As Exception
            ' A failed Update is reported here, and the checkbox keeps the value already set
            ' above.
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
        End Try
    End Sub
    Private Sub ButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDelete.Click
        Try
            If CheckBoxPosted.Checked = True Then
                Exit Sub
            End If

            If Me.IDTran = 0 Then Exit Sub

            If MsgBox("Do you want to DELETE this document?", _
                      MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text) = vbYes Then

                ' The document number is read before RemoveCurrent because a deleted DataRow no
                ' longer allows reading its items. Rows(0) must hold this document.
                Dim str_doc As String = CStr(myDataSetTran.Tables(0).Rows(0).Item("iddoc_num"))

                myBindingSourceTran.RemoveCurrent()

                myBindingSourceTran.EndEdit()

                myAdapterTran.Update(myDataSetTran.Tables(0))
                ' The document number is released only after Update succeeds; if Update throws,
                ' the Catch skips this line.
                DocumentUnUsed(str_doc)
                MsgBox("Delete successful.", MsgBoxStyle.Information, Me.Text)
            End If

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
        End Try
    End Sub
    Private Sub Disable_Parameters()
        GroupBoxComputationParameters.Enabled = False
    End Sub
    Private Sub Enable_Parameters()
        GroupBoxComputationParameters.Enabled = True
    End Sub
    Private Sub Disable_Posting()
        GroupBoxPostingParameters.Enabled = False
    End Sub
    Private Sub Enable_Posting()
        GroupBoxPostingParameters.Enabled = True
    End Sub
    ''' <summary>
    ''' The parameters are untyped. On any error the message is shown and 0 is returned.
    ''' </summary>
    Private Function GetInterestBalance(ByVal idclient _
                                        , ByVal idgl4 _
                                        , ByVal dEndDate _
                                        ) As Double
        Dim interest_balance As Double = 0.0
        Try
            Dim interest_code As String = ""
            Dim interest_code_dimashing As String = ""
            interest_code = GetInterestCode(idgl4)
            interest_code_dimashing = GetInterestCode_Dimishing(idgl4)

            ' Sums debit and credit of posted lines for the client on either interest account, in
            ' the same calendar year and month as dEndDate. The posted test in WHERE drops
            ' unmatched tran rows, so the LEFT JOIN keeps only matched ones.
            myCommand.CommandText = "SELECT sum(td.debit) as tot_debit, sum(td.credit) as tot_credit FROM trandet td " _
                                    & "LEFT JOIN tran t on t.idtran=td.idtran " _
                                    & "WHERE td.idclient=@idclient " _
                                    & "AND t.posted='1' " _
                                    & "AND (td.idgl4=@interest_code " _
                                    & "OR td.idgl4=@interest_code_dimashing) " _
                                    & "AND year(t.doc_date) = @doc_year " _
                                    & "AND month(t.doc_date) = @doc_month "
            ' myCommand is a shared field, so parameters from an earlier query must be cleared
            ' before they are added again.
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@idclient", idclient)
            myCommand.Parameters.AddWithValue("@interest_code", interest_code)
            myCommand.Parameters.AddWithValue("@interest_code_dimashing", interest_code_dimashing)
            myCommand.Parameters.AddWithValue("@doc_year", Year(dEndDate))
            myCommand.Parameters.AddWithValue("@doc_month", Month(dEndDate))

            ' Clearing first stops rows from an earlier call from mixing with this result.
            DataTable_LoanBalance.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(DataTable_LoanBalance)

            With DataTable_LoanBalance
                ' An aggregate without GROUP BY returns one row; the sums are NULL when no line
                ' matches, and the DBNull checks turn that into 0.
                If .Rows.Count > 0 Then
                    Dim dInt_debit As Double = 0.0
                    Dim dInt_credit As Double = 0.0
                    If IsDBNull(.Rows(0).Item("tot_debit")) = False Then dInt_debit = CDbl(.Rows(0).Item("tot_debit"))
                    If IsDBNull(.Rows(0).Item("tot_credit")) = False Then dInt_credit = CDbl(.Rows(0).Item("tot_credit"))

                    ' The result is the credit total rounded to two places. For example, credits
                    ' of 150.25 and 49.75 give 200.
                    interest_balance = Math.Round(dInt_credit, 2)
                End If
            End With
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
        End Try
        Return interest_balance
    End Function
End Class
