' Runs the document side of the forward-balance form: it picks a starting number, creates a
' transaction header on an unused document number, saves the header, line and expense tables,
' finds used documents, and imports balances from the account register as credit lines. Headers go
' through myAdapterTran and lines through myAdapterTranDet. After each insert, GetLastID reads the
' new key back, so the adapter Update must come right before it. Numbers picked in the selection
' dialogs are added to myDataSetDocNumUsed, and the position of its binding source marks the
' current document. Writes need gbAdminStatus or AddRight, and saving and importing stop on a
' posted document.
Imports MySql.Data.MySqlClient

Partial Public Class frmTranForwardBalance
    Inherits System.Windows.Forms.Form




    ''' <summary>
    ''' Creates a header for an unused document number, searched from the starting number that
    ''' StartingNumber stored. newRow is made before the Try so the Catch can still take it out of
    ''' the table.
    ''' </summary>
    Private Sub AddNewDocument()
        Dim newRow As DataRow = myDataSetTran.Tables(0).NewRow()
        Try
            ' Exits only when the user is neither admin nor has add right; either one is enough to
            ' continue.
            If gbAdminStatus = False And AddRight = False Then Exit Sub

            If Trim(TextBoxStartingNumber.Text) = "" Then
                MsgBox("Please enter Starting number.", MsgBoxStyle.Information, Text)
                ButtonStartingNumber.Focus()
                Exit Sub
            End If


            Dim doc_num As String = Nothing
            Dim iddoc_num As String = Nothing

            ' The dialog is given the document type and the starting number's id as its search
            ' start. Cancelling exits before anything is added, so no header or used-number row is
            ' created.
            fSelectDocumentUnused.iddoc_type_pass = DocType_ID
            fSelectDocumentUnused.iddoc_num_search_pass = StartingNumber_iddoc_num
            If fSelectDocumentUnused.ShowDialog() = Windows.Forms.DialogResult.OK Then
                iddoc_num = fSelectDocumentUnused.iddoc_num_return
                doc_num = fSelectDocumentUnused.doc_num_return
            Else
                Exit Sub
            End If

            newRow("idproject") = ProjectID
            newRow("iddoc_num") = iddoc_num
            newRow("idusers") = gsUserID
            newRow("iddoc_type") = DocType_ID
            ' The document date comes from GetForwardDate, while date_created takes the server's
            ' current date.
            newRow("doc_date") = GetForwardDate()
            newRow("cancelled") = False
            newRow("posted") = False
            newRow("date_created") = GetServerDate()
            newRow("update_tag") = False
            newRow("summary") = False
            newRow("reprint") = False

            myDataSetTran.Tables(0).Rows.Add(newRow)
            myBindingSourceTran.EndEdit()
            ' The header is written at once because the next step, GetLastID, reads back the id
            ' produced by this insert.
            myAdapterTran.Update(myDataSetTran.Tables(0))

            Dim newID As String = GetLastID()

            ' The chosen number is added locally to the used-number list and the binding source
            ' moves onto it, so the new document becomes the current one. DocumentUsed is then
            ' called with the same id.
            Dim findRow As DataRow = myDataSetDocNumUsed.Tables(0).NewRow()
            findRow("iddoc_num") = iddoc_num
            findRow("doc_num") = doc_num
            findRow("idproject") = ProjectID
            findRow("iddoc_type") = DocType_ID
            findRow("used") = True
            myDataSetDocNumUsed.Tables(0).Rows.Add(findRow)
            myBindingSourceDocNumUsed.MoveLast()

            DocumentUsed(iddoc_num)

            ' With the header in place, focus moves to the line grid and AddTrandetItem starts the
            ' first line.
            dgvTranDet.Focus()
            AddTrandetItem()

        Catch ex As Exception
            MsgBox(ex.Message)
            ' This undoes the local insert, so the table does not keep a row the error
            ' interrupted. A header already saved stays, as it is in the database.
            If newRow.RowState = DataRowState.Added Then myDataSetTran.Tables(0).Rows.Remove(newRow)
        Finally
            Cursor = Cursors.Default
        End Try

    End Sub


    ''' <summary>
    ''' Saves only an unposted document that already has at least one line; a header with edits but
    ''' no lines is not written. The message appears only when one of the three data sets had
    ''' changes.
    ''' </summary>
    Private Sub SaveDocument()
        Try
            If CheckBoxPosted.Checked = True Then Exit Sub
            If gbAdminStatus = False And AddRight = False Then Exit Sub

            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then
                Exit Sub
            End If

            ' EndEdit commits the value still being edited in the bound controls; without it the
            ' last typed value would not count toward HasChanges.
            myBindingSourceTran.EndEdit()
            myBindingSourceTranDet.EndEdit()
            myBindingSourceExp.EndEdit()

            If myDataSetExp.HasChanges = True Or myDataSetTran.HasChanges = True Or myDataSetTranDet.HasChanges = True Then
                ' All three tables are updated once any of them has changes, in the order header,
                ' lines, expenses. A table without changes sends no commands.
                myAdapterTran.Update(myDataSetTran.Tables(0))
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                myAdapterExp.Update(myDataSetExp.Tables(0))
                MsgBox("Save successful.", MsgBoxStyle.Information, Text)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub ButtonStartingNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStartingNumber.Click
        StartingNumber()
    End Sub

    ''' <summary>
    ''' Stores the chosen starting number's id in StartingNumber_iddoc_num, which AddNewDocument
    ''' later uses as its search start. It then calls AddNewDocument_Auto with that id and the
    ''' displayed number.
    ''' </summary>
    Private Sub StartingNumber()
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub

            fSelectStartingNumber.iddoc_type_pass = DocType_ID
            If fSelectStartingNumber.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                TextBoxStartingNumber.Text = fSelectStartingNumber.doc_num_return
                StartingNumber_iddoc_num = fSelectStartingNumber.iddoc_num_return

                AddNewDocument_Auto(StartingNumber_iddoc_num, TextBoxStartingNumber.Text)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Makes a used document of the current DocType_ID the current row of
    ''' myBindingSourceDocNumUsed. Find returns -1 when the number is not loaded yet; the number is
    ''' then appended. For example, with 3 rows loaded and a new number chosen, it becomes row 4 and
    ''' the position moves to 3.
    ''' </summary>
    Private Sub SearchDocument()
        Try

            fSelectDocumentUsed.iddoc_type_pass = DocType_ID
            If fSelectDocumentUsed.ShowDialog() = Windows.Forms.DialogResult.OK Then

                Dim iFound As Integer = myBindingSourceDocNumUsed.Find("iddoc_num", fSelectDocumentUsed.iddoc_num_return)
                If iFound < 0 Then
                    Dim findRow As DataRow = myDataSetDocNumUsed.Tables(0).NewRow()
                    findRow("iddoc_num") = fSelectDocumentUsed.iddoc_num_return
                    findRow("doc_num") = fSelectDocumentUsed.doc_num_return
                    findRow("idproject") = ProjectID
                    findRow("iddoc_type") = DocType_ID
                    findRow("used") = True
                    myDataSetDocNumUsed.Tables(0).Rows.Add(findRow)
                    myBindingSourceDocNumUsed.MoveLast()
                Else
                    myBindingSourceDocNumUsed.Position = iFound
                End If


                dgvTranDet.Focus()
            End If

        Catch ex As Exception
            ' The patterns are tested in order, so a message that contains both "Column" and
            ' "Duplicate" gets the empty-column text.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Text)
            Else
                MsgBox(ex.Message)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' DocType_ID stays set after the search, so later calls to StartingNumber and AddNewDocument
    ''' also use the loan type until another button changes it.
    ''' </summary>
    Private Sub ButtonSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSearch.Click
        DocType_ID = GetDocTypeID("FORWARD BALANCE LOAN")
        ToolStripTextBoxSearch.Text = ""
        SearchDocument()
    End Sub

    ''' <summary>
    ''' Returns True only when every step finishes without an exception; after any error it shows a
    ''' message and returns False.
    ''' </summary>
    Private Function SaveDataTable() As Boolean
        SaveDataTable = False
        Try
            Cursor = Cursors.WaitCursor
            ' DoEvents lets the wait cursor appear before the database calls block the form.
            Application.DoEvents()

            ' Validate runs validation of the focused control first, so its value reaches the
            ' binding source before EndEdit.
            Validate()
            myBindingSourceTran.EndEdit()
            myBindingSourceTranDet.EndEdit()


            If myDataSetTran.HasChanges Then
                myAdapterTran.Update(myDataSetTran.Tables(0))
            End If

            ' Lines are saved only while the grid shows at least one row.
            If dgvTranDet.Rows.Count > 0 Then
                If myDataSetTranDet.HasChanges Then
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                    ' The insert command brings each new line's idtrandet back into its row, so
                    ' no line is left without an id and Find finds none. Were one left, the id read
                    ' back by GetLastID would go into the first such row, saved again.
                    Dim iFoundTecRow As Integer = myBindingSourceTranDet.Find("idtrandet", DBNull.Value)
                    If iFoundTecRow >= 0 Then
                        Dim idtrandet As String = GetLastID()
                        dgvTranDet.Rows(iFoundTecRow).Cells("idtrandet").Value = idtrandet
                        myBindingSourceTranDet.EndEdit()
                        myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                    End If
                End If
            End If

            SaveDataTable = True
        Catch ex As Exception
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Text)
            ElseIf ex.Message Like "*Out of range*" Then
                MsgBox("Out of range. Try again.", MsgBoxStyle.Exclamation, Text)
            Else
                MsgBox(ex.Message)
            End If
        Finally
            Cursor = Cursors.Default
        End Try

    End Function

    ''' <summary>
    ''' Sets DocType_ID to the credit type, which stays in effect for later searches and new
    ''' documents.
    ''' </summary>
    Private Sub ButtonSearchAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSearchAccount.Click
        DocType_ID = GetDocTypeID("FORWARD BALANCE CREDIT")
        SearchDocument()
    End Sub
    ''' <summary>
    ''' Reuses an open help window by matching its title. Otherwise it opens a frmHelp MDI child at
    ''' an HTML page under the startup folder. The title string is the match key, so it must stay
    ''' the same in the search and in the assignment.
    ''' </summary>
    Private Sub F1Help()
        Try
            Dim fForm As Form
            For Each fForm In MDIParent1.MdiChildren
                If fForm.Text = "How to Enter Forward Balance" Then
                    fForm.BringToFront()
                    Exit Sub
                End If
            Next

            Dim HowToEnterForwardBalance As New frmHelp
            HowToEnterForwardBalance.url_wp = Application.StartupPath & "\PelleBex Quick Reference\files\HowtoEnterForwardBalance.html"

            HowToEnterForwardBalance.Text = "How to Enter Forward Balance"
            HowToEnterForwardBalance.MdiParent = MDIParent1
            HowToEnterForwardBalance.Show()
            HowToEnterForwardBalance.Focus()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        ' The title search repeats after the Try and brings the matching help window to the front,
        ' including one that was just shown.
        Dim fChild As Form
        For Each fChild In MDIParent1.MdiChildren
            If fChild.Text = "How to Enter Forward Balance" Then
                fChild.BringToFront()
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Follows the same pattern as F1Help, without error handling. It also focuses WebBrowser1 so
    ''' keys go to the page.
    ''' </summary>
    Private Sub HotKeys()
        Dim fForm As Form
        For Each fForm In MDIParent1.MdiChildren
            If fForm.Text = "Forward Balance Hot Keys" Then
                fForm.BringToFront()
                Exit Sub
            End If
        Next

        Dim ForwardBalanceHotKeys As New frmHelp
        ForwardBalanceHotKeys.url_wp = Application.StartupPath & "\PelleBex Quick Reference\files\ForwardBalanceHotKeys.html"
        ForwardBalanceHotKeys.Text = "Forward Balance Hot Keys"
        ForwardBalanceHotKeys.MdiParent = MDIParent1
        ForwardBalanceHotKeys.Show()
        ForwardBalanceHotKeys.Focus()
        ForwardBalanceHotKeys.WebBrowser1.Focus()

    End Sub

    Private Sub ToolStripButtonF1Help_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonF1Help.Click
        F1Help()
    End Sub
    Private Sub ToolStripButtonHotKeys_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonHotKeys.Click
        HotKeys()
    End Sub


    ''' <summary>
    ''' Both focus handlers pass the text box to shared helpers that change its color.
    ''' </summary>
    Private Sub TextBoxExplanation_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxExplanation.GotFocus
        ExplanationColor_GotFocus(TextBoxExplanation)
    End Sub

    Private Sub TextBoxExplanation_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxExplanation.LostFocus
        ExplanationColor_LostFocus(TextBoxExplanation)
    End Sub


    ''' <summary>
    ''' Only admins may import, because AddRight alone is not enough here. The document must be
    ''' unposted, and IDTran must not be 0, so a header has to be loaded first.
    ''' </summary>
    Private Sub ButtonImportBalance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonImportBalance.Click
        If gbAdminStatus = False Then Exit Sub
        If CheckBoxPosted.Checked = True Then Exit Sub
        If IDTran = 0 Then Exit Sub

        Dim myTable As New DataTable
        Dim myAdapter As MySqlDataAdapter = New MySqlDataAdapter
        Dim mySelectCommand As New MySqlCommand

        Try

            ' DefaultButton2 makes No the default choice. Exit Sub inside the Try still runs the
            ' Finally, so the status reads "Done." even when the import is declined.
            If MsgBox("Importing forward balance. Continue?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, Text) = MsgBoxResult.No Then
                Exit Sub
            End If

            ' The register is read for the current project through a parameter rather than joined
            ' into the SQL text.
            mySelectCommand.Connection = myConn
            mySelectCommand.CommandText = "SELECT * FROM account_register " & _
            "WHERE idproject=@idproject"
            mySelectCommand.Parameters.AddWithValue("@idproject", ProjectID)

            myTable.Clear()
            myAdapter.SelectCommand = mySelectCommand
            myAdapter.Fill(myTable)

            With myTable
                If .Rows.Count > 0 Then
                    Cursor = Cursors.WaitCursor
                    MDIParent1.StatusInitial.Text = "Importing forward balance..."
                    Application.DoEvents()
                    Dim iprogress As Integer = 0
                    Dim iHowMany As Integer = .Rows.Count
                    ProgressBar1.Value = 0

                    Dim i As Integer
                    ' Only rows with a positive forward_balance become lines. A null balance is
                    ' read as 0 and skipped, as are zero and negative balances. Each line is a
                    ' credit of the balance with a debit of "0".
                    For i = 0 To .Rows.Count - 1
                        Dim idgl4 As String = .Rows(i)("idgl4")
                        Dim idclient As String = .Rows(i)("idclient")
                        Dim forward_balance As Double = 0
                        Dim idaccount_register As String = .Rows(i)("idaccount_register")
                        If IsDBNull(.Rows(i)("forward_balance")) = False Then forward_balance = .Rows(i)("forward_balance")

                        If forward_balance > 0 Then
                            Dim newRow As DataRow = myDataSetTranDet.Tables(0).NewRow()
                            newRow("idtran") = IDTran
                            newRow("idgl4") = idgl4
                            newRow("idclient") = idclient
                            newRow("debit") = "0"
                            newRow("credit") = forward_balance

                            myDataSetTranDet.Tables(0).Rows.Add(newRow)
                            myBindingSourceTranDet.EndEdit()
                            ' Each line is saved on its own so that GetLastID returns this line's
                            ' id. When that id is not 0, TrandetAccountAdd links it to the
                            ' register row. The second Update writes any changes made to the table
                            ' since.
                            myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                            Dim newIDTrandet As String = GetLastID()
                            If newIDTrandet <> 0 Then
                                TrandetAccountAdd(newIDTrandet, idaccount_register)
                            End If

                            myBindingSourceTranDet.EndEdit()
                            myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                        End If

                        iprogress = iprogress + 1
                        ' The ratio is a Double that is rounded on assignment to the Integer
                        ' value. With 3 rows, the bar goes 33.33→33, 66.67→67, then 100.
                        ProgressBar1.Value = iprogress / iHowMany * 100
                    Next

                    ' After the loop, the data is reloaded and the totals recomputed, so the
                    ' imported lines and sums show.
                    RefreshData()

                    RefreshTotals()
                End If
            End With


        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' The Finally disposes the local table, adapter and command and resets the status and
            ' cursor on every exit path.
            myTable.Dispose()
            myAdapter.Dispose()
            mySelectCommand.Dispose()
            MDIParent1.StatusInitial.Text = "Done."
            Cursor = Cursors.Default
        End Try
    End Sub

End Class
