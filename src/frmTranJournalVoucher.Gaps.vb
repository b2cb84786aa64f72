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
        ' Only administrators may change the summary flag, and only once a document is loaded.
        If Not gbAdminStatus Then Exit Sub
        If IDTran = 0 Then Exit Sub
        Try
            If CheckBoxSummary.Checked = True Then
                If MsgBox("Uncheck SUMMARY for this document?", MsgBoxStyle.Question + vbYesNo + vbCritical, Me.Text) = vbYes Then
                    CheckBoxSummary.Checked = False
                    ' EndEdit pushes the checkbox change into the bound row first, so the Update
                    ' that follows sends it to the database.
                    Me.myBindingSourceTran.EndEdit()
                    Me.myAdapterTran.Update(myDataSetTran.Tables(0))
                    UpdateReadOnlyStatus()
                    MsgBox("Document was UN-SUMMARIZED.", MsgBoxStyle.Information, Me.Text)
                Else : Exit Sub
                End If
            Else
                If MsgBox("Check SUMMARY for this DOCUMENT?", MsgBoxStyle.Question + vbYesNo + vbCritical, Me.Text) = vbYes Then
                    Me.Cursor = Cursors.WaitCursor
                    ' Lets the wait cursor appear before the blocking Update starts.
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
        ' expression.
        searchtext = searchtext.Replace("'", "''")
        ' Client code and account name match anywhere in the text. The loan reference matches only
        ' as a prefix.
        Me.myBindingSourceTranDet.Filter = "client_code LIKE '%" & searchtext & "%' or account_name LIKE '%" & searchtext & "%' or doc_num_loan LIKE '" & searchtext & "%' "
    End Sub

    ' (as in frmTranCashCollectionReprint)
    Private Sub ToolStripButtonItemExplanation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonItemExplanation.Click
        Item_Explanation()
    End Sub

    ' (as in frmTranSalesJournal)
    Private Sub Item_Explanation()
        If dgvTranDet.RowCount = 0 Then Exit Sub
        Dim row_active As DataGridViewRow
        row_active = dgvTranDet.CurrentRow
        ' This is the zero-based position of the row in the grid.
        fItemExplanation.item_number_pass = row_active.Index
        fItemExplanation.loan_ref_pass = row_active.Cells("doc_num_loan").Value & ""
        fItemExplanation.account_ref_pass = row_active.Cells("doc_num_ar").Value & ""
        fItemExplanation.client_code_pass = row_active.Cells("client_code").Value & ""
        fItemExplanation.client_name_pass = row_active.Cells("account_name").Value & ""
        fItemExplanation.gl4_code_pass = row_active.Cells("gl4_code").Value & ""
        fItemExplanation.gl4_name_pass = row_active.Cells("gl4_name").Value & ""
        fItemExplanation.debit_pass = row_active.Cells("debit").Value & ""
        fItemExplanation.credit_pass = row_active.Cells("credit").Value & ""
        ' Passed without appending "", unlike the cells above, so a null id reaches the
        ' explanation form as is.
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
            If gbAdminStatus = True Or AddRight Then
            Else
                Exit Sub
            End If
            ' The starting number is checked before anything is saved, so an empty value writes
            ' nothing.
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
            ' The header date comes from GetForwardDate, not from the date picker used to select
            ' loans.
            drTran("doc_date") = GetForwardDate()
            drTran("cancelled") = False
            drTran("posted") = False
            drTran("date_created") = GetServerDate()
            drTran("update_tag") = False
            drTran("summary") = False
            drTran("reprint") = False

            ' The header is saved before the document number is marked used, so its id is already
            ' assigned when the detail item is added.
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

            ' The used document number row is only added to the local table here.
            myDataSetDocNumUsed.Tables(0).Rows.Add(drDocnumUsed)
            myBindingSourceDocNumUsed.MoveLast()

            DocumentUsed(iddocnum)

            AddTrandetItem()

            dgvTranDet.Focus()

        Catch ex As Exception
            MsgBox(ex.Message)
            myDataSetTran.Tables(0).Rows.Remove(drTran)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

End Class
