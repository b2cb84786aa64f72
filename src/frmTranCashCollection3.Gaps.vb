Imports MySql.Data.MySqlClient
Imports System.ComponentModel

Partial Public Class frmTranCashCollection3

    Dim Reprint_Status As Boolean = False
    Dim LimitString As String = " LIMIT 20"

    ' (as in frmTranCashCollectionReprint)
    Private Sub ButtonCustomPrint_Click(sender As Object, e As EventArgs) Handles ButtonCustomPrint.Click
        ' A non-empty LimitString blocks printing, and so does plan "B".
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
        ' The client and account name printed on the receipt come from the first detail row only.
        Dim acct As String = dgvTranDet.Rows(0).Cells("account_name").Value & ""
        fPrintingCustomOR.client_code_pass = dgvTranDet.Rows(0).Cells("client_code").Value
        fPrintingCustomOR.account_name_pass = acct

        Dim spell_num As String
        Dim cashamount, checkamount, totalamount As Double

        ' CDbl needs both total text boxes to hold numbers. Example: 1200 + 34.50 = 1234.5, which
        ' is spelled as "One Thousand Two Hundred Thirty Four and 50/100 Pesos".
        cashamount = CDbl(TextBoxTotalCash.Text)
        checkamount = CDbl(TextBoxTotalCheck.Text)

        totalamount = cashamount + checkamount

        spell_num = SpellNumber(CStr(totalamount))

        fPrintingCustomOR.total_amount_pass = FormatNumber(totalamount, 2, TriState.True, TriState.True, TriState.UseDefault)
        fPrintingCustomOR.total_cash_pass = TextBoxTotalCash.Text
        fPrintingCustomOR.total_check_pass = TextBoxTotalCheck.Text
        fPrintingCustomOR.amount_in_words_pass = spell_num
        fPrintingCustomOR.explanation_pass = TextBoxExplanation.Text
        fPrintingCustomOR.idtran_pass = IDTran

        ' Only the first check row is printed.
        If dgvCheck.Rows.Count > 0 Then
            Dim bank_name As String = dgvCheck.Rows(0).Cells("bankname").Value & ""
            Dim bank_branch As String = dgvCheck.Rows(0).Cells("branch").Value & ""
            Dim check_number As String = dgvCheck.Rows(0).Cells("check_number").Value & ""
            Dim check_date As String = Format(CDate(dgvCheck.Rows(0).Cells("check_date").Value & ""), "MM-dd-yyyy")

            fPrintingCustomOR.bank_name_pass = bank_name
            fPrintingCustomOR.bank_branch_pass = bank_branch
            fPrintingCustomOR.check_number_pass = check_number
            fPrintingCustomOR.check_date_pass = check_date
        End If

        fPrintingCustomOR.dgvTrandet_pass = dgvTranDet
        fPrintingCustomOR.Reprint_Status_pass = Reprint_Status
        If fPrintingCustomOR.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The reprint flag is saved on the current transaction row once, after the first
            ' confirmed print. Later prints pass Reprint_Status as True.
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

    ' (as in frmTranJournalVoucher)
    Private Sub TextBoxExplanation_GotFocus(sender As Object, e As EventArgs) Handles TextBoxExplanation.GotFocus
        ExplanationColor_GotFocus(TextBoxExplanation)

    End Sub

    ' (as in frmTranJournalVoucher)
    Private Sub TextBoxExplanation_LostFocus(sender As Object, e As EventArgs) Handles TextBoxExplanation.LostFocus
        ExplanationColor_LostFocus(TextBoxExplanation)
    End Sub

    ' (as in frmTranCashCollectionReprint)
    Private Sub TextBoxSearch_TextChanged(sender As Object, e As EventArgs) Handles TextBoxSearch.TextChanged
        Dim searchtext As String = Trim(TextBoxSearch.Text.ToString)
        ' Doubling apostrophes keeps a typed quote from ending the string literal in the filter
        ' expression.
        searchtext = searchtext.Replace("'", "''")
        ' Client code and account name match anywhere in the text. The loan reference matches only
        ' as a prefix.
        Me.myBindingSourceTranDet.Filter = "client_code LIKE '%" & searchtext & "%' or account_name LIKE '%" & searchtext & "%' or doc_num_loan LIKE '" & searchtext & "%' "
    End Sub

    ' (as in frmTranCashCollectionReprint)
    Private Sub ToolStripButtonF1Help_Click(sender As Object, e As EventArgs) Handles ToolStripButtonF1Help.Click
        F1Help()
    End Sub

    ' (as in frmTranCashCollectionReprint)
    Private Sub ToolStripButtonHotKeys_Click(sender As Object, e As EventArgs) Handles ToolStripButtonHotKeys.Click
        ShortCutKeys()
    End Sub

    ' (as in frmTranCashCollectionReprint)
    Private Sub FillData_OtherCash()
        Dim mycommand As New MySqlCommand
        Dim mydataset As New DataSet
        Dim myadapter As New MySqlDataAdapter
        Try
            mycommand.Connection = myConn

            myDataSetOtherCash.Tables.Clear()

            ' Lists the project's bank accounts (bank='1'). The short name is shown, falling back
            ' to gl4_name when it is empty or null.
            mycommand.CommandText = "SELECT idgl4, gl4_code, IF(short_name='' or isnull(short_name),gl4_name,short_name) as gl_name FROM gl4 WHERE idproject=@idproject AND bank='1' ORDER BY gl4_code"
            mycommand.Parameters.AddWithValue("@idproject", ProjectID)
            myDataSetOtherCash.Tables.Clear()
            myAdapterOtherCash.SelectCommand = mycommand
            myAdapterOtherCash.Fill(myDataSetOtherCash, "othercash")

            ' The first account is preselected only when at least one exists.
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

    ' (as in frmTranCashCollectionReprint)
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

                    .Cells("idclient").Value = fSelectClient.Idclient_return
                    .Cells("client_code").Value = fSelectClient.client_code_return
                    .Cells("account_name").Value = fSelectClient.client_name_return
                End With
                ' Focus moves to the account column so the next entry continues on the same row.
                dgvTranDet.CurrentCell = dgvTranDet("gl4_code", dgvTranDet.CurrentRow.Index)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' (as in frmTranCashCollectionReprint)
    Private Sub F1Help()
        Try
            Dim f As Form

            For Each f In MDIParent1.MdiChildren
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
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        ' This runs only when the help window was newly opened or an error occurred. An open
        ' hot-keys window is then brought in front of it.
        For Each f As Form In MDIParent1.MdiChildren
            If f.Text = "Collection Hot Keys" Then
                f.BringToFront()
                Exit Sub
            End If
        Next
    End Sub

    ' (as in frmTranCashCollectionReprint)
    Private Sub Item_Explanation()
        If dgvTranDet.RowCount = 0 Then
            Exit Sub
        End If

        With dgvTranDet.CurrentRow
            fItemExplanation.item_number_pass = .Index
            ' Appending "" turns DBNull cells into empty strings. idtrandet is passed as it
            ' stands.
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
