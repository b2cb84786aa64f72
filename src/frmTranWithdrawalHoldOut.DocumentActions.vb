' Runs the document-level actions of a savings withdrawal transaction form: creating a document
' from a picked document number, saving, cancelling or un-cancelling, assigning a GL account and a
' client to detail rows, searching, printing, and showing client pictures. Most actions first
' check gbAdminStatus or AddRight and the Posted checkbox. They then commit bound edits with
' EndEdit and write through the data adapters, always the header table before the detail and
' expense tables. UpdateReadOnlyStatus runs after a cancel or un-cancel to lock or unlock editing
' to match the posted flag. Number pickers are modal forms whose return properties are read only
' after an OK result.
Imports MySql.Data.MySqlClient
Imports System.IO
Partial Public Class frmTranWithdrawalHoldOut
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Sets which inputs can be edited from the Posted and Cancelled checkboxes. A posted document
    ''' locks the debit, credit and check_in columns, the explanation box and the date button. An
    ''' unposted document with neither admin status nor AddRight locks debit and credit. Otherwise
    ''' only debit is made writable here, so credit and check_in keep whatever ReadOnly state they
    ''' already had.
    ''' </summary>
    Private Sub UpdateReadOnlyStatus()
        Try
            If CheckBoxPosted.Checked = True Then
                CheckBoxPosted.ForeColor = Color.Green
                dgvTranDet.Columns("debit").ReadOnly = True
                dgvTranDet.Columns("credit").ReadOnly = True
                dgvTranDet.Columns("check_in").ReadOnly = True
                TextBoxExplanation.ReadOnly = True
                TextBoxExplanation.BackColor = Color.White
                ButtonSetDate.Enabled = False
            Else
                CheckBoxPosted.ForeColor = Color.DimGray
                ' The condition holds only when both flags are False; either admin status or
                ' AddRight alone reaches the Else branch.
                If gbAdminStatus = False And AddRight = False Then
                    dgvTranDet.Columns("debit").ReadOnly = True
                    dgvTranDet.Columns("credit").ReadOnly = True
                Else
                    dgvTranDet.Columns("debit").ReadOnly = False
                End If

                ' The explanation box is writable only while it already holds text; an empty box
                ' stays read-only.
                If TextBoxExplanation.Text <> "" Then
                    TextBoxExplanation.ReadOnly = False
                Else
                    TextBoxExplanation.ReadOnly = True
                End If
                ButtonSetDate.Enabled = True
            End If
            If Me.CheckBoxCancelled.Checked = True Then
                CheckBoxCancelled.ForeColor = Color.Red
            Else
                CheckBoxCancelled.ForeColor = Color.DimGray
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CheckBoxCancelled_Click(sender As Object, e As EventArgs) Handles CheckBoxCancelled.Click
        CancelTran()
    End Sub

    ''' <summary>
    ''' The guards run in order: the document date must pass Compare_SystemDate_DocDate, the user
    ''' must be an admin, and a posted document that is not cancelled is left alone. A document with
    ''' IDTran 0 is also skipped. Cancelling sets both Cancelled and Posted, which is why a
    ''' cancelled document passes the third guard and why it ends up locked.
    ''' </summary>
    Private Sub CancelTran()
        If Compare_SystemDate_DocDate(DateTimePickerDocDate.Value) = False Then
            MsgBox("Modification Not Allowed", MsgBoxStyle.Exclamation, "Cancel Transaction")
            Exit Sub
        End If

        If gbAdminStatus = False Then
            Exit Sub
        End If

        If CheckBoxPosted.Checked = True And CheckBoxCancelled.Checked = False Then
            Exit Sub
        End If

        If IDTran = 0 Then
            Exit Sub
        End If

        Try

            ' An already cancelled document can only be un-cancelled here. Only the cancelled flag
            ' is cleared and only the header table is saved, so Posted stays checked and the
            ' document remains locked.
            If CheckBoxCancelled.Checked = True Then
                If MsgBox("Do you want to UN-CANCEL this document?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, Me.Text) = vbYes Then

                    CheckBoxCancelled.Checked = False
                    myBindingSourceTran.EndEdit()
                    myAdapterTran.Update(myDataSetTran.Tables(0))

                    UpdateReadOnlyStatus()
                End If
                Exit Sub
            End If

            If MsgBox("Do you want to CANCEL this DOCUMENT?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, Me.Text) = vbYes Then

                ' DoEvents lets the wait cursor paint before the adapter updates start.
                Cursor = Cursors.WaitCursor
                Application.DoEvents()

                CheckBoxCancelled.Checked = True
                CheckBoxPosted.Checked = True


                ' EndEdit pushes pending edits from the bound controls into the tables; without it
                ' the adapter updates below would miss values still being edited.
                myBindingSourceTran.EndEdit()
                myBindingSourceTranDet.EndEdit()
                myBindingSourceExp.EndEdit()


                ' Header, detail and expense tables are written in this order as separate updates.
                ' If a later one throws, the earlier ones are already saved and the Catch only
                ' shows the message.
                myAdapterTran.Update(myDataSetTran.Tables(0))
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                myAdapterExp.Update(myDataSetExp.Tables(0))

                RefreshTotals()

                UpdateReadOnlyStatus()


                MsgBox("Document was CANCELLED.", MsgBoxStyle.Information, Me.Text)

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Needs a starting number before it opens the unused-number picker, filtered by document type
    ''' and the starting number's iddoc_num. Cancelling the picker leaves without adding a row. On
    ''' OK, the header row is created and saved, then the number is recorded as used in the local
    ''' doc-number table and passed to DocumentUsed, and a first detail row is added.
    ''' </summary>
    Private Sub AddNewDocument()


        ' The row is created before the Try so the Catch can remove it from the local table when a
        ' later step fails before the header is saved.
        Dim newRow As DataRow = myDataSetTran.Tables(0).NewRow()

        Try


            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If


            If TextBoxStartingNumber.Text = "" Then
                MsgBox("Please enter Starting number.", MsgBoxStyle.Information, Me.Text)
                ButtonStartingNumber.Focus()
                Exit Sub
            End If

            Dim iddoc_num As String = Nothing
            Dim doc_num As String = Nothing

            With fSelectDocumentUnused
                .iddoc_type_pass = Me.DocType_ID
                .iddoc_num_search_pass = StartingNumber_iddoc_num

                If .ShowDialog() = Windows.Forms.DialogResult.OK Then

                    iddoc_num = .iddoc_num_return
                    doc_num = .doc_num_return

                Else
                    Exit Sub
                End If
            End With

            ' The document date is set to the system date first, so both the picker control and
            ' the new header row carry it.
            DateTimePickerDocDate.Value = gsSystemDate


            '--populate Tran Table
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
            ' Only the header table is saved here. The doc-number row added below is added to its
            ' local table only, and MoveLast makes it the current record of that binding source.
            myAdapterTran.Update(myDataSetTran.Tables(0))

            Dim lastIdTran As String = GetLastID()

            '-- Add row to Tran Doc Num Table
            Dim newrowDocNumUsed As DataRow = myDataSetDocNumUsed.Tables(0).NewRow()
            newrowDocNumUsed("iddoc_num") = iddoc_num
            newrowDocNumUsed("doc_num") = doc_num
            newrowDocNumUsed("idproject") = ProjectID
            newrowDocNumUsed("iddoc_type") = DocType_ID
            newrowDocNumUsed("used") = True
            myDataSetDocNumUsed.Tables(0).Rows.Add(newrowDocNumUsed)
            myBindingSourceDocNumUsed.MoveLast()

            '--we need to update GL_Setup_Number_Used
            DocumentUsed(iddoc_num)

            '--Add a row in TranDet 
            AddTrandetItem()

            Clear_Header()

            dgvTranDet.Focus()

        Catch ex As Exception
            MsgBox(ex.Message)
            ' A DataAdapter update accepts the changes of the rows it saves, so a saved header row
            ' is no longer in the Added state and stays in the table.
            If newRow.RowState = DataRowState.Added Then myDataSetTran.Tables(0).Rows.Remove(newRow)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as AddNewDocument, but the iddoc_num and doc_num come from the caller. There is
    ''' no starting-number check and no picker dialog, so the caller must pass a number that is not
    ''' yet used.
    ''' </summary>
    Private Sub AddNewDocument_NoForm(ByVal iddoc_num_pass As String, ByVal doc_num_pass As String)


        Dim newRow As DataRow = myDataSetTran.Tables(0).NewRow()

        Try


            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If



            Dim iddoc_num = iddoc_num_pass
            Dim doc_num = doc_num_pass


            DateTimePickerDocDate.Value = gsSystemDate


            '--populate Tran Table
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

            Dim lastIdTran As String = GetLastID()

            '-- Add row to Tran Doc Num Table
            Dim newrowDocNumUsed As DataRow = myDataSetDocNumUsed.Tables(0).NewRow()
            newrowDocNumUsed("iddoc_num") = iddoc_num
            newrowDocNumUsed("doc_num") = doc_num
            newrowDocNumUsed("idproject") = ProjectID
            newrowDocNumUsed("iddoc_type") = DocType_ID
            newrowDocNumUsed("used") = True
            myDataSetDocNumUsed.Tables(0).Rows.Add(newrowDocNumUsed)
            myBindingSourceDocNumUsed.MoveLast()

            '--we need to update GL_Setup_Number_Used
            DocumentUsed(iddoc_num)

            '--Add a row in TranDet 
            AddTrandetItem()

            Clear_Header()

            dgvTranDet.Focus()

        Catch ex As Exception
            MsgBox(ex.Message)
            If newRow.RowState = DataRowState.Added Then myDataSetTran.Tables(0).Rows.Remove(newRow)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Does nothing for a posted document, for a user with neither admin status nor AddRight, or
    ''' when the detail table has no rows. HasChanges is checked after EndEdit so edits still in the
    ''' bound controls count. The success message appears only when at least one of the three
    ''' datasets had changes.
    ''' </summary>
    Private Sub SaveDocument()
        Try

            If CheckBoxPosted.Checked = True Then Exit Sub


            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If

            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then
                Exit Sub
            End If

            myBindingSourceTran.EndEdit()
            myBindingSourceTranDet.EndEdit()
            myBindingSourceExp.EndEdit()


            If myDataSetExp.HasChanges = True Or myDataSetTran.HasChanges = True Or myDataSetTranDet.HasChanges = True Then

                myAdapterTran.Update(myDataSetTran.Tables(0))
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                myAdapterExp.Update(myDataSetExp.Tables(0))

                MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub ButtonStartingNumber_Click(sender As Object, e As EventArgs) Handles ButtonStartingNumber.Click
        StartingNumber()
    End Sub

    ''' <summary>
    ''' Opens the starting-number picker for this document type. On OK it shows the picked doc_num,
    ''' remembers its iddoc_num for AddNewDocument's later searches, and immediately creates a
    ''' document with that number.
    ''' </summary>
    Private Sub StartingNumber()
        Try


            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If

            With fSelectStartingNumber
                .iddoc_type_pass = Me.DocType_ID

                If .ShowDialog() = Windows.Forms.DialogResult.OK Then

                    TextBoxStartingNumber.Text = .doc_num_return

                    StartingNumber_iddoc_num = .iddoc_num_return

                    ' This runs only when the dialog returned OK. The dialog lists only unused
                    ' numbers, so the new document takes the starting number itself.
                    AddNewDocument_NoForm(StartingNumber_iddoc_num, TextBoxStartingNumber.Text)

                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Assigns a GL account to the current detail row of an unposted, saved document. The row must
    ''' have a null idcheck; a row with an idcheck is left unchanged. Choosing a GL removes any
    ''' client from the row, and links to the loan and account modules are first removed through
    ''' TrandetLoanDelete and TrandetAccountDelete.
    ''' </summary>
    Private Sub UpdateGL()
        Try

            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If

            If IDTran = 0 Then
                Exit Sub
            End If

            If CheckBoxPosted.Checked = True Then Exit Sub

            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then
                Exit Sub
            End If

            ' This reads the binding source's Current row, which is the grid row the user is on.
            If Not IsDBNull(CType(myBindingSourceTranDet.Current, DataRowView).Item("idcheck")) Then Exit Sub 'signifies that the GL debit/Credit is already assigned. 

            If fSelectGL.ShowDialog() = Windows.Forms.DialogResult.OK Then

                Dim selectedRow As DataRow = CType(myBindingSourceTranDet.Current, DataRowView).Row

                '--DELETE LOAN RELATED TRANSACTION
                '--CHANGING GL AND CLIENT WILL DELETE THE RELATED TRANSACTION IN LOANS MODULE
                If Not IsDBNull(selectedRow.Item("doc_num_loan")) Then

                    '--DELETE ONLY RELATED TRAN-DETAILS IN CITRUS-LOAN MODULE
                    TrandetLoanDelete(selectedRow.Item("idtrandet"))

                    selectedRow.Item("doc_num_loan") = Nothing
                End If


                '--ALSO DELETE THE TRAN-DETAILS in ACCOUNTS MODULE
                If Not IsDBNull(selectedRow.Item("doc_num_ar")) Then

                    TrandetAccountDelete(selectedRow.Item("idtrandet"))

                    selectedRow.Item("doc_num_loan") = Nothing
                End If


                ' The row is tied to the open document's IDTran, and both link columns are cleared
                ' whether or not they were set above.
                selectedRow.Item("idtran") = IDTran
                selectedRow.Item("doc_num_ar") = Nothing
                selectedRow.Item("doc_num_loan") = Nothing

                selectedRow.Item("idgl4") = fSelectGL.Idgl4_return
                selectedRow.Item("idclient") = System.DBNull.Value
                selectedRow.Item("client_code") = Nothing
                selectedRow.Item("account_name") = Nothing
                selectedRow.Item("gl4_code") = fSelectGL.gl4_code_return
                selectedRow.Item("gl4_name") = fSelectGL.gl4_name_return


                myBindingSourceTranDet.EndEdit()

                ' The row is saved, its idtrandet is overwritten with the result of GetLastID, and
                ' the table is saved again so that value is also written.
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                selectedRow.Item("idtrandet") = GetLastID()
                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                selectedRow = Nothing

                ' Moves the cursor to the credit cell of the same row, ready for the amount.
                dgvTranDet.CurrentCell = dgvTranDet("credit", dgvTranDet.CurrentRow.Index)
            End If


        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
    End Sub

    Private Sub ToolStripButtonGL_Click(sender As Object, e As EventArgs)
        UpdateGL()
    End Sub

    Private Sub ButtonSearch_Click(sender As Object, e As EventArgs) Handles ButtonSearch.Click
        SearchDocument()
    End Sub
    ''' <summary>
    ''' Opens the used-document picker for this document type and finds its iddoc_num in the
    ''' doc-number binding source. When found, the binding source moves to that position. When not
    ''' found, a used row with the picked number, project and type is added locally and made current
    ''' with MoveLast.
    ''' </summary>
    Private Sub SearchDocument()
        Try

            With fSelectDocumentUsed
                .iddoc_type_pass = Me.DocType_ID
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then


                    Dim position As Integer = myBindingSourceDocNumUsed.Find("iddoc_num", fSelectDocumentUsed.iddoc_num_return)


                    '--adding a record result
                    If position < 0 Then

                        Dim newrowDocNumUsed As DataRow = myDataSetDocNumUsed.Tables(0).NewRow()
                        newrowDocNumUsed("iddoc_num") = fSelectDocumentUsed.iddoc_num_return
                        newrowDocNumUsed("doc_num") = fSelectDocumentUsed.doc_num_return
                        newrowDocNumUsed("idproject") = ProjectID
                        newrowDocNumUsed("iddoc_type") = DocType_ID
                        newrowDocNumUsed("used") = True
                        myDataSetDocNumUsed.Tables(0).Rows.Add(newrowDocNumUsed)
                        myBindingSourceDocNumUsed.MoveLast()
                    Else
                        '--populate the result from findings.
                        myBindingSourceDocNumUsed.Position = position
                    End If

                    dgvTranDet.Focus()

                End If

            End With

        Catch ex As Exception
            ' Like uses wildcards, so any message containing "Column" gets the empty-column text;
            ' a message with both words matches this first branch.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If
        End Try

    End Sub

    Private Sub ButtonPrintSetup_Click(sender As Object, e As EventArgs)

    End Sub
    ''' <summary>
    ''' Only admins can open the fWDInterface dialog, which is shown modally.
    ''' </summary>
    Private Sub ButtonRFCode_Click(sender As Object, e As EventArgs) Handles ButtonRFCode.Click
        If gbAdminStatus = False Then
            Exit Sub
        End If

        Try
            With fWDInterface
                .ShowDialog()
            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Prints only a posted document with at least one grid row, for a user with admin status or
    ''' AddRight. The client and savings account shown come from the first grid row only.
    ''' </summary>
    Private Sub ButtonPrintDoc_Click(sender As Object, e As EventArgs) Handles ButtonDirectPrint.Click
        If gbAdminStatus = False And AddRight = False Then Exit Sub

        If dgvTranDet.Rows.Count <= 0 Then
            Exit Sub
        End If
        If CheckBoxPosted.Checked = False Then
            MsgBox("Not Posted.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        fPrintingWD.doc_num_pass = TextBoxDocNum.Text
        fPrintingWD.doc_date_pass = DateTimePickerDocDate.Text
        Dim account_name As String = dgvTranDet.Rows(0).Cells("client_code").Value & " " & dgvTranDet.Rows(0).Cells("account_name").Value
        fPrintingWD.account_name_pass = account_name

        Dim savings_account As String = ""
        savings_account = Trim(dgvTranDet.Rows(0).Cells("gl4_code").Value) & "-" & Trim(dgvTranDet.Rows(0).Cells("gl4_name").Value)
        fPrintingWD.savings_account_pass = savings_account

        fPrintingWD.teller_pass = Trim(gsUserInitial)
        ' TextBoxTotalCredit must hold text that CDbl can convert. The amount keeps two decimals
        ' and a leading zero and shows negatives in parentheses, with grouping left to regional
        ' settings. For example, 0.5 prints as *0.50* and -12 as *(12.00)*.
        Dim total_credit As Double = CDbl(TextBoxTotalCredit.Text)
        fPrintingWD.total_amount_pass = "*" & FormatNumber(total_credit, 2, TriState.True, TriState.True, TriState.UseDefault) & "*"

        '--idtran_pass will determine the printing layout.
        fPrintingWD.idtran_pass = IDTran

        Dim params As PRINTING_PARAMETERS
        params = New PRINTING_PARAMETERS
        ' The layout values come from the stored "SAVINGS WITHDRAWAL" printing parameters and
        ' replace the empty instance created just above.
        params = GetPrintingParameters("SAVINGS WITHDRAWAL")

        '--passing printing parameters-
        fPrintingWD.starting_line_pass = params.starting_line
        '--printing_font_size_pass
        fPrintingWD.printing_font_size_pass = params.printing_font_size
        '--printing_font_style
        fPrintingWD.printing_font_style_pass = params.printing_font
        fPrintingWD.ShowDialog()
    End Sub

    ''' <summary>
    ''' Sets the client of the current grid row of an unposted, saved document, and the row must
    ''' already have a GL account. Like UpdateGL, it first deletes linked loan and account details
    ''' by idtrandet and clears the link columns. Unlike UpdateGL, it edits through the grid cells,
    ''' keeps the GL, and saves the detail table once.
    ''' </summary>
    Private Sub UpdateClient()
        Try

            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If

            If IDTran = 0 Then
                Exit Sub
            End If

            If CheckBoxPosted.Checked = True Then Exit Sub


            If myDataSetTranDet.Tables(0).Rows.Count <= 0 Then
                Exit Sub
            End If

            ' The GL check reads the grid's current row, while the detail-table count above only
            ' checks that some row exists.
            If IsDBNull(dgvTranDet.CurrentRow.Cells("idgl4").Value) Then
                MsgBox("Please enter a GL Account", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If


            If fSelectClient.ShowDialog() = Windows.Forms.DialogResult.OK Then

                '--DELETE LOAN RELATED TRANSACTION
                '-- ALSO DELETE THE TRAN-DETAILS in ACCOUNT MODULE
                '--CHANGING CLIENT WILL DELETE THE RELATED LOAN AND ACCOUNT TRANSACTIONS

                Dim selectedRow As DataGridViewRow = dgvTranDet.CurrentRow

                If Not IsDBNull(selectedRow.Cells("doc_num_loan").Value) Then
                    '--DELETE ITS RELATED DETAILS OF TRANSACTION IN LOAN MODULE
                    TrandetLoanDelete(selectedRow.Cells("idtrandet").Value)

                    selectedRow.Cells("doc_num_loan").Value = Nothing
                End If




                If Not IsDBNull(selectedRow.Cells("doc_num_ar").Value) Then
                    '--ALSO DELETE ITS RELATED TRANSACTIONS IN ACCOUNT MODULE
                    TrandetAccountDelete(selectedRow.Cells("idtrandet").Value)

                    selectedRow.Cells("doc_num_ar").Value = Nothing
                End If

                selectedRow.Cells("idclient").Value = fSelectClient.Idclient_return
                selectedRow.Cells("client_code").Value = fSelectClient.client_code_return
                selectedRow.Cells("account_name").Value = fSelectClient.client_name_return

                myBindingSourceTranDet.EndEdit()
                myAdapterTranDet.Update(myDataSetTranDet.Tables(0))

                selectedRow = Nothing

                dgvTranDet.CurrentCell = dgvTranDet("credit", dgvTranDet.CurrentRow.Index)


            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ToolStripButtonClient_Click(sender As Object, e As EventArgs)
        UpdateClient()
    End Sub


    ''' <summary>
    ''' Brings an already open help window to the front when one has the same title; otherwise it
    ''' opens a new help child under MDIParent1 showing a local HTML page from the application
    ''' folder. Both paths inside Try end with Exit Sub.
    ''' </summary>
    Private Sub F1Help()
        Try
            For Each f As Form In MDIParent1.MdiChildren
                If f.Text = "How to Receive Collection" Then
                    f.BringToFront()
                    Exit Sub
                End If
            Next

            Dim fHelp As New frmHelp
            fHelp.url_wp = Application.StartupPath & "\PelleBex Quick Reference\files\HowtoReceiveCollection.html"
            fHelp.Text = "How to Receive Collection"
            fHelp.MdiParent = MDIParent1
            fHelp.Show()
            fHelp.Focus()
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        ' This loop is reached only after the Catch has shown an exception, and it looks for the
        ' hot-keys window rather than the collection help window.
        For Each f As Form In MDIParent1.MdiChildren
            If f.Text = "Collection Hot Keys" Then
                f.BringToFront()
                Exit Sub
            End If
        Next
    End Sub


    ''' <summary>
    ''' Matching MDI children by title keeps one hot-keys window open. Focus goes to the embedded
    ''' browser so key presses reach the page.
    ''' </summary>
    Private Sub HotKeys()
        For Each f As Form In MDIParent1.MdiChildren
            If f.Text = "Collection Hot Keys" Then
                f.BringToFront()
                Exit Sub
            End If
        Next
        Dim fHelp As New frmHelp
        fHelp.url_wp = Application.StartupPath & "\PelleBex Quick Reference\files\CollectionHotKeys.html"
        fHelp.Text = "Collection Hot Keys"
        fHelp.MdiParent = MDIParent1
        fHelp.Show()
        fHelp.Focus()
        fHelp.WebBrowser1.Focus()
    End Sub

    Private Sub ToolStripButtonF1Help_Click(sender As Object, e As EventArgs) Handles ToolStripButtonF1Help.Click
        F1Help()
    End Sub

    Private Sub ToolStripButtonHotKeys_Click(sender As Object, e As EventArgs) Handles ToolStripButtonHotKeys.Click
        HotKeys()
    End Sub

    ''' <summary>
    ''' Exits when Client_ID equals Nothing, the default value of its type. Clearing all tables
    ''' first means Fill creates a fresh "clientimage" table at index 0, which the binding source
    ''' and LoadPicture then read.
    ''' </summary>
    Private Sub FillDataClientImage()
        Try
            If Client_ID = Nothing Then
                Exit Sub
            End If
            '--EMPTY
            myDataSetClientImage.Tables.Clear()

            '--PASS PARAMETERS
            myAdapterClientImage.SelectCommand.Parameters("@idclient").Value = Client_ID


            myAdapterClientImage.Fill(myDataSetClientImage, "clientimage")
            '-BIND NOW
            myBindingSourceClientImage.DataSource = myDataSetClientImage.Tables(0)

            LoadPicture()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Both picture boxes are emptied first, so a client with no rows or null image columns never
    ''' shows the previous client's pictures. Only the first row is used, and each column is loaded
    ''' on its own.
    ''' </summary>
    Private Sub LoadPicture()

        Try

            PictureBoxClient.Image = Nothing
            PictureBoxSignature.Image = Nothing

            If myDataSetClientImage.Tables(0).Rows.Count > 0 Then

                If Not IsDBNull(myDataSetClientImage.Tables(0).Rows(0).Item("client_image")) Then
                    PictureBoxClient.Image = GetImageFromByteArray(myDataSetClientImage.Tables(0).Rows(0).Item("client_image"))
                    PictureBoxClient.SizeMode = PictureBoxSizeMode.Zoom
                End If

                If Not IsDBNull(myDataSetClientImage.Tables(0).Rows(0).Item("signature")) Then
                    PictureBoxSignature.Image = GetImageFromByteArray(myDataSetClientImage.Tables(0).Rows(0).Item("signature"))
                    PictureBoxSignature.SizeMode = PictureBoxSizeMode.Zoom
                End If


            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns Nothing for a Nothing array and also when the bytes cannot be decoded, since the
    ''' empty Catch leaves img as Nothing.
    ''' </summary>
    Private Function GetImageFromByteArray(ByVal picData() As Byte) As Image
        If picData Is Nothing Then
            Return Nothing
        End If
        Dim nOff As Integer = 0
        ' When the first two bytes match this pair, decoding starts 78 bytes in; otherwise it
        ' starts at offset 0. For example, a 1000-byte array with the pair is decoded from a
        ' stream over bytes 78 to 999, which is 922 bytes.
        If (picData(0) = &H15 AndAlso picData(1) = &H1C) Then
            nOff = 1
        End If

        Dim nBytesBeforeBitmapInOleObjData As Integer = IIf(nOff = 1, 78, 0)
        Dim img As Image = Nothing

        Try
            ' The MemoryStream wraps the given array at the computed offset and length.
            Dim ms As MemoryStream = New MemoryStream(picData, nBytesBeforeBitmapInOleObjData, (picData.Length - nBytesBeforeBitmapInOleObjData))
            img = Image.FromStream(ms)
        Catch
        End Try

        'RETURN
        Return img
    End Function

End Class
