' Handles the toolbar and button actions on the cash collection reprint form: toggling a
' document's summary flag, posting, license activation, creating a new document automatically and
' changing the document date. Document changes go through the shared myBindingSourceTran and
' myAdapterTran pair on the first table of myDataSetTran. Each change is committed with EndEdit
' and then written with Update. AddNewDocument_Auto runs its steps in a fixed order: it saves the
' header row, reads the new key, attaches the collector, records the used number and then adds a
' detail line.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports System.Data.OleDb
Partial Public Class frmTranCashCollectionReprint
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripButtonItemExplanation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonItemExplanation.Click
        Item_Explanation()
    End Sub
    Private Sub ToolStripButtonEditGL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonEditGL.Click
        UpdateGL_Only()
    End Sub
    Private Sub CheckBoxSummary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxSummary.Click
        ' Only administrators may change the flag, and only while a document is loaded (IDTran
        ' nonzero).
        If Not gbAdminStatus Then Exit Sub
        If IDTran = 0 Then Exit Sub
        Try
            ' The current Checked value sets the direction: True offers to clear the flag, False
            ' offers to set it. Answering No leaves the flag as it is.
            If CheckBoxSummary.Checked = True Then
                If MsgBox("Uncheck SUMMARY for this document?", vbYesNo + vbCritical, Me.Text) = vbYes Then
                    CheckBoxSummary.Checked = False
                    ' EndEdit pushes the new checkbox value into the bound row so that Update has
                    ' a change to write.
                    Me.myBindingSourceTran.EndEdit()
                    Me.myAdapterTran.Update(myDataSetTran.Tables(0))
                    UpdateReadOnlyStatus()
                    MsgBox("Document was UN-SUMMARIZED.", MsgBoxStyle.Information, Me.Text)
                Else : Exit Sub
                End If
            Else
                If MsgBox("Check SUMMARY for this DOCUMENT?", vbYesNo + vbCritical, Me.Text) = vbYes Then
                    Me.Cursor = Cursors.WaitCursor
                    ' DoEvents lets the wait cursor show before the save blocks the UI thread.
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
            ' Runs on every path, including Exit Sub and errors, so the cursor never stays busy.
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub ButtonPost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPost.Click
        PostTran()
        ButtonCustomPrint.Focus()
    End Sub
    Private Sub ButtonActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonActivate.Click
        Dim bActivate As Boolean = False
        ' A failed license check opens the license dialog, and only an OK result counts as
        ' activation. A passing check activates at once.
        If Check_License_Key_ORReprint() = False Then
            Dim myForm As New frmLicensekeyORReprint
            If myForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                bActivate = True
            Else
                MsgBox("Invalid License Key.", MsgBoxStyle.Exclamation)
            End If
            myForm.Dispose()
        Else : bActivate = True
        End If
        If bActivate = True Then
            ' LimitString is cleared only after a successful activation.
            LimitString = ""
            MsgBox("Successfully Activated. Thank you.", MsgBoxStyle.Information)
        End If
    End Sub
    ''' <summary>
    ''' iddoc_num_pass goes into both the header row and the used-number row, while doc_num_pass
    ''' goes only into the used-number row.
    ''' </summary>
    Private Sub AddNewDocument_Auto(ByVal iddoc_num_pass As String, ByVal doc_num_pass As String)
        ' The row is created before Try so that Catch can still reach it and remove it.
        Dim MynewRow As DataRow = myDataSetTran.Tables(0).NewRow
        Dim iddoc_num As String = iddoc_num_pass
        Dim doc_num As String = doc_num_pass
        Try
            If Not (gbAdminStatus Or AddRight = True) Then Exit Sub
            ' A collector and a starting number are required before anything is written; either
            ' check failing exits with no row added.
            If CollectorID <= 0 Then
                MsgBox("No collectors. Please register a collector.", MsgBoxStyle.Information, Me.Text)
                ButtonCollectorSetting.Focus()
                Exit Sub
            End If
            If TextBoxStartingNumber.Text = "" Then
                MsgBox("Please enter Starting number.", MsgBoxStyle.Information, Me.Text)
                ButtonStartingNumber.Focus()
                Exit Sub
            End If
            ' The date picker is reset to the system date, and that value is then copied into
            ' doc_date.
            Me.DateTimePickerDocDate.Value = gsSystemDate
            MynewRow("idproject") = ProjectID
            MynewRow("iddoc_num") = iddoc_num
            MynewRow("idusers") = gsUserID
            MynewRow("iddoc_type") = DocType_ID
            MynewRow("doc_date") = DateTimePickerDocDate.Value
            MynewRow("cancelled") = False
            MynewRow("posted") = False
            MynewRow("date_created") = GetServerDate()
            MynewRow("update_tag") = False
            MynewRow("summary") = False
            MynewRow("reprint") = False
            myDataSetTran.Tables(0).Rows.Add(MynewRow)
            Me.myBindingSourceTran.EndEdit()
            ' The header must be saved first, because GetLastID supplies the key that links the
            ' collector to this document.
            Me.myAdapterTran.Update(myDataSetTran.Tables(0))
            Dim mylastID As String = GetLastID()
            'INSERT COLLECTOR
            TranCollectorAdd(mylastID, CStr(CollectorID))
            'INSERT DocNum USED
            Dim MynewRow2 As DataRow = myDataSetDocNumUsed.Tables(0).NewRow
            MynewRow2("iddoc_num") = iddoc_num
            MynewRow2("doc_num") = doc_num
            MynewRow2("idproject") = ProjectID
            MynewRow2("iddoc_type") = DocType_ID
            MynewRow2("used") = True
            myDataSetDocNumUsed.Tables(0).Rows.Add(MynewRow2)
            ' MoveLast selects the used-number row just added.
            Me.myBindingSourceDocNumUsed.MoveLast()
            'INSERTED NEW TRANDET
            dgvTranDet.Focus()
            AddTrandetItem()
            RefreshTotals()

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
            ' After a successful Update the row is no longer in the Added state, so a later
            ' failure (for example while adding the collector) keeps the saved header. Only an
            ' unsaved row is removed.
            If MynewRow.RowState = DataRowState.Added Then myDataSetTran.Tables(0).Rows.Remove(MynewRow)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub ButtonSetDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSetDate.Click
        ' Date changes are refused only when both future and past-period dates are disallowed.
        If bAllowFutureDate = False And bAllowPastPeriodDate = False Then
            MsgBox("Setting Date not allowed", MsgBoxStyle.Information, "Lock in Period")
            Exit Sub
        End If
        Dim myForm As New frmLoginSetDate
        Dim myForm2 As New DialogSetDate
        Try
            ' Users allowed to change the date go straight to the date dialog as themselves.
            ' Otherwise a login dialog must succeed first, and its returned user name is passed
            ' on.
            If bAllowUsersToChangeDate = True Then
                myForm2.DocNum_pass = TextBoxDocNum.Text
                myForm2.UserName_pass = gsUser
                If myForm2.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Me.DateTimePickerDocDate.Value = CDate(myForm2.setdate_return)
                End If
            Else
                If myForm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    myForm2.UserName_pass = myForm.UserName_return
                    If myForm2.ShowDialog = Windows.Forms.DialogResult.OK Then
                        DateTimePickerDocDate.Value = CDate(myForm2.setdate_return)
                    End If
                Else : Exit Sub
                End If

            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        Finally
            ' Both dialogs are disposed whether or not they were shown.
            myForm.Dispose()
            myForm2.Dispose()
        End Try
    End Sub
End Class
