' Handles the admin and document-level actions on the cash collection form: toggling the summary
' flag, posting, auto-creating a new document and changing its date. The summary toggle and
' auto-creation write through the shared transaction dataset, binding source and adapter. EndEdit
' is always called before the adapter update so the pending bound edit is included. Auto-creation
' saves the header row first, then uses the ID from GetLastID to link the collector, so that save
' must finish before the lookup. The date change sets the date picker only from a dialog result.
Imports MySql.Data.MySqlClient
Imports PririBex.ModuleCommands
Partial Public Class frmTranCashCollection
    Inherits System.Windows.Forms.Form

#Region "myMySQLData"

#End Region

    ''' <summary>
    ''' Only admins can change the summary flag, and only on a loaded document (IDTran not zero).
    ''' The current Checked value picks the branch: when it is checked, the code offers to clear the
    ''' flag, otherwise to set it. Declining leaves the record untouched. After saving,
    ''' UpdateReadOnlyStatus is called so the form reflects the new flag.
    ''' </summary>
    Private Sub CheckBoxSummary_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxSummary.Click

        If Not gbAdminStatus Then
            Exit Sub
        End If

        If IDTran = 0 Then
            Exit Sub
        End If

        Try

            If CheckBoxSummary.Checked Then
                Dim msgboxresp As DialogResult
                msgboxresp = MsgBox("Uncheck SUMMARY for this document?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text)
                If msgboxresp = DialogResult.Yes Then
                    CheckBoxSummary.Checked = False
                    ' EndEdit pushes the checkbox value into the bound row before Update writes
                    ' table 0. Without it the change could stay pending and not be saved.
                    myBindingSourceTran.EndEdit()
                    myAdapterTran.Update(myDataSetTran.Tables(0))
                    UpdateReadOnlyStatus()

                    MsgBox("Document was UN-SUMMARIZED.", vbOKOnly + MsgBoxStyle.Information, Me.Text)
                End If
            Else
                Dim msgboxresp As DialogResult
                msgboxresp = MsgBox("Check SUMMARY for this DOCUMENT?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, Me.Text)
                If msgboxresp = DialogResult.Yes Then
                    Cursor = Cursors.WaitCursor
                    ' DoEvents lets the wait cursor paint before the blocking save.
                    Application.DoEvents()

                    CheckBoxSummary.Checked = True
                    myBindingSourceTran.EndEdit()
                    myAdapterTran.Update(myDataSetTran.Tables(0))
                    UpdateReadOnlyStatus()

                    MsgBox("Document was SUMMARIZED.", vbOKOnly + MsgBoxStyle.Information, Me.Text)
                End If
            End If


        Catch myException As Exception
            MsgBox(myException.Message)
        Finally
            ' This runs on every exit from the Try, including the uncheck branch and errors, so
            ' the cursor is reset.
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub ButtonPost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPost.Click
        PostTran()
        ButtonCustomPrint.Focus()
    End Sub

    ''' <summary>
    ''' Creates and saves a new collection header for the given document number ID, links the
    ''' current collector to it and records the number as used. The caller needs admin status or add
    ''' rights, a registered collector (CollectorID above zero) and a starting number. If any of
    ''' these is missing, it exits before the row is added to the table.
    ''' </summary>
    Private Sub AddNewDocument_Auto(ByVal iddoc_num_pass As String, ByVal doc_num_pass As String)

        ' Declared outside the Try so the Catch can check whether it was added and remove it.
        Dim newRow As DataRow = myDataSetTran.Tables(0).NewRow()

        Dim iddoc_num As String = iddoc_num_pass
        Dim doc_num As String = doc_num_pass

        Try


            If Not (gbAdminStatus = True Or AddRight = True) Then
                Exit Sub
            End If

            If CollectorID <= 0 Then
                MsgBox("No collectors. Please register a collector.", vbOKOnly + MsgBoxStyle.Information, Me.Text)
                ButtonCollectorSetting.Focus()
                Exit Sub
            End If

            If TextBoxStartingNumber.Text = "" Then
                MsgBox("Please enter Starting number.", vbOKOnly + MsgBoxStyle.Information, Me.Text)
                ButtonStartingNumber.Focus()
                Exit Sub
            End If


            ' The date picker is reset to the system date and then copied into doc_date below.
            DateTimePickerDocDate.Value = gsSystemDate

            newRow("idproject") = ProjectID
            newRow("iddoc_num") = iddoc_num
            newRow("idusers") = gsUserID
            newRow("iddoc_type") = DocType_ID

            newRow("doc_date") = DateTimePickerDocDate.Value

            newRow("cancelled") = False
            newRow("posted") = False
            newRow("date_created") = GetServerDate()
            newRow("update_tag") = False
            newRow("summary") = False
            newRow("reprint") = False

            myDataSetTran.Tables(0).Rows.Add(newRow)

            myBindingSourceTran.EndEdit()
            myAdapterTran.Update(myDataSetTran.Tables(0))

            ' GetLastID is called only after the header save above, so TranCollectorAdd receives
            ' the ID looked up once the header exists.
            Dim lastID As String = GetLastID()
            TranCollectorAdd(lastID, CollectorID)

            ' The used number goes into the local used-numbers table and MoveLast makes it
            ' current. No adapter update for that table runs here.
            Dim newDocRow As DataRow = myDataSetDocNumUsed.Tables(0).NewRow()
            newDocRow("iddoc_num") = iddoc_num
            newDocRow("doc_num") = doc_num
            newDocRow("idproject") = ProjectID
            newDocRow("iddoc_type") = DocType_ID
            newDocRow("used") = True

            myDataSetDocNumUsed.Tables(0).Rows.Add(newDocRow)
            myBindingSourceDocNumUsed.MoveLast()

            dgvTranDet.Focus()

            ' A first detail line is added and the totals are recomputed, so the new document
            ' opens ready for entry.
            AddTrandetItem()
            RefreshTotals()

        Catch myException As Exception
            MsgBox(ErrorMessage(myException), vbExclamation + MsgBoxStyle.OkOnly, Me.Text)
            ' On failure a new row that was added but not yet saved is dropped from the local table.
            If newRow.RowState = DataRowState.Added Then
                myDataSetTran.Tables(0).Rows.Remove(newRow)
            End If
        Finally
            Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Date changes are blocked outright when neither future dates nor past-period dates are
    ''' allowed. If users may change dates, the set-date dialog opens directly under the current
    ''' user. Otherwise a login dialog must succeed first, and its returned user name is passed on.
    ''' Cancelling either dialog leaves the date unchanged.
    ''' </summary>
    Private Sub ButtonSetDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSetDate.Click

        If bAllowFutureDate = False And bAllowPastPeriodDate = False Then
            MsgBox("Setting Date not allowed", vbInformation + MsgBoxStyle.OkOnly, "Lock in Period")
            Exit Sub
        End If

        Dim frmLoginSetDateDialog As New frmLoginSetDate
        Dim frmSetDateDialog As New DialogSetDate

        Try
            If bAllowUsersToChangeDate = True Then

                frmSetDateDialog.DocNum_pass = TextBoxDocNum.Text
                frmSetDateDialog.UserName_pass = gsUser

                If frmSetDateDialog.ShowDialog() = DialogResult.OK Then
                    DateTimePickerDocDate.Value = frmSetDateDialog.setdate_return
                    Exit Sub
                Else
                    Exit Sub
                End If
            End If

            Dim frmLoginResult As DialogResult = frmLoginSetDateDialog.ShowDialog()

            If frmLoginResult = Windows.Forms.DialogResult.OK Then

                frmSetDateDialog.UserName_pass = frmLoginSetDateDialog.UserName_return

                If frmSetDateDialog.ShowDialog() = DialogResult.OK Then
                    DateTimePickerDocDate.Value = frmSetDateDialog.setdate_return
                End If

            Else
                Exit Sub
            End If

        Catch myException As Exception
            MsgBox(ErrorMessage(myException), vbExclamation + MsgBoxStyle.OkOnly, Me.Text)
        Finally
            ' The early Exit Sub calls still pass through Finally, so both dialogs are disposed on
            ' every path.
            frmLoginSetDateDialog.Dispose()
            frmSetDateDialog.Dispose()
        End Try
    End Sub

End Class
