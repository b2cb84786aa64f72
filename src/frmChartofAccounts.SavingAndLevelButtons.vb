' Edits a chart of accounts held in three level grids (GL2, GL3, GL4), each bound through its own
' binding source, dataset and data adapter. Grid edits are committed with Validate and EndEdit,
' then written with the adapter's Update, either at once (delete, move-up, change-parent) or later
' by SaveDataTable. SaveDataTable saves the levels in the order GL2, GL3, GL4, gives new second
' and third level rows their id as their code, and logs one audit entry for detail changes.
' Move-up swaps the codes of two neighbouring rows in two saves so the database never sees a code
' on both rows at once. Search boxes filter the detail lists by code prefix or by text anywhere in
' the name.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Partial Public Class frmChartofAccounts
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a blank detail row under the GL3 row that is current, appends it to the local table
    ''' and makes it the current row. Nothing reaches the database here; SaveDataTable inserts it
    ''' later.
    ''' </summary>
    Private Sub AddGL4_Item()
        ' The user must be an admin or hold AddRight; otherwise the method returns without any
        ' message.
        If Not (gbAdminStatus Or AddRight) Then
            Exit Sub
        End If

        Dim is_debit = False

        Try
            ' The search filter is cleared so that the new row, whose code and name are null, is
            ' not hidden before MoveLast selects it.
            myBindingSourceGL4.Filter = ""
            is_debit = True
            ' Debit defaults to True only when the first-level combo reads ASSETS or EXPENSES. For
            ' example, LIABILITIES gives False.
            If Not (ComboBoxFirstLevel.Text = "ASSETS" Or ComboBoxFirstLevel.Text = "EXPENSES") Then
                is_debit = False
            End If

            Dim thisnewrow As DataRow

            thisnewrow = myDataSetGL4.Tables(0).NewRow()
            ' The parent id, level and name come from the GL3 grid's current row. If that grid has
            ' no current row, this throws, and the Catch shows the message.
            thisnewrow("idgl3") = DataGridViewGL3.CurrentRow.Cells("idgl3").Value
            thisnewrow("gl3_code_level") = DataGridViewGL3.CurrentRow.Cells("gl3_code_level").Value
            thisnewrow("gl3_name") = DataGridViewGL3.CurrentRow.Cells("gl3_name").Value
            thisnewrow("idproject") = ProjectID
            ' Code and name are left null for the user to type in the grid.
            thisnewrow("gl4_code") = DBNull.Value
            thisnewrow("gl4_name") = DBNull.Value
            thisnewrow("short_name") = DBNull.Value
            thisnewrow("debit") = is_debit
            thisnewrow("subsidiary") = False
            thisnewrow("account") = False
            thisnewrow("bank") = False
            thisnewrow("not_deducted") = False
            thisnewrow("interest") = DBNull.Value
            thisnewrow("fines") = DBNull.Value
            thisnewrow("rebate") = DBNull.Value
            thisnewrow("service") = DBNull.Value
            thisnewrow("fines_rate") = 0
            thisnewrow("fines_rate_after") = 0
            thisnewrow("closed") = False
            thisnewrow("date_closed") = DBNull.Value
            ' SaveDataTable sets date_created again after the insert.
            thisnewrow("date_created") = GetServerDate()
            thisnewrow("last_update") = DBNull.Value
            thisnewrow("idusers") = gsUserID

            myDataSetGL4.Tables(0).Rows.Add(thisnewrow)
            myBindingSourceGL4.MoveLast()

        Catch myerror As Exception
            MsgBox(myerror.Message)
        Finally
            ' Runs after a failed add too, moving focus to the code column of whatever row is
            ' current, if there is one.
            DataGridViewGL4.Focus()
            If DataGridViewGL4.CurrentRow IsNot Nothing Then
                DataGridViewGL4.CurrentCell = DataGridViewGL4.Item("gl4_code", DataGridViewGL4.CurrentRow.Index)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Swaps gl2_code between the current row and the row above, then reloads. The steps match
    ''' ButtonMoveUp2ndLevel_Click, but this method has no Handles clause.
    ''' </summary>
    Private Sub ToolStripButtonMoveUpGL2_Click(sender As System.Object, e As System.EventArgs)
        Try
            With DataGridViewGL2
                Dim a As String
                Dim dum As String
                ' The top row has nothing above it to swap with.
                If .CurrentRow.Index = 0 Then
                    Exit Sub
                End If
                ' A row that has not been saved has no id yet and cannot be moved.
                If IsDBNull(.CurrentRow.Cells("idgl2").Value) Then
                    Exit Sub
                End If
                ' Appending "" turns a DBNull code into an empty string. Example: the row above
                ' holds "1002" and the current row holds "1003".
                dum = .Rows(.CurrentRow.Index - 1).Cells("gl2_code").Value & ""
                a = .Rows(.CurrentRow.Index).Cells("gl2_code").Value & ""

                ' Both codes are set to null and saved first. Writing "1002" straight into the
                ' current row would leave two rows holding "1002" in that Update.
                .Rows(.CurrentRow.Index - 1).Cells("gl2_code").Value = DBNull.Value
                .Rows(.CurrentRow.Index).Cells("gl2_code").Value = DBNull.Value
                ' Validate commits the grid cell edit before EndEdit pushes it into the table.
                Validate()
                Me.myBindingSourceGL2.EndEdit()
                Me.myAdapterGL2.Update(Me.myDataSetGL2.Tables(0))

                ' With CurrentRow as the base, the current row gets "1002" and the row above gets
                ' "1003". The second Update writes both.
                .CurrentRow.Cells("gl2_code").Value = dum

                .Rows(.CurrentRow.Index - 1).Cells("gl2_code").Value = a
                Validate()
                Me.myBindingSourceGL2.EndEdit()
                Me.myAdapterGL2.Update(Me.myDataSetGL2.Tables(0))
            End With
            FillDataGL2()
        Catch myerror As Exception
            MsgBox(myerror.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Same two-step code swap as the GL2 version, applied to the GL3 grid and adapter.
    ''' </summary>
    Private Sub ToolStripButtonMoveUpGL3_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonMoveUpGL3.Click
        Try
            With DataGridViewGL3
                Dim a As String
                Dim dum As String
                If .CurrentRow.Index = 0 Then
                    Exit Sub
                End If
                If IsDBNull(.CurrentRow.Cells("idgl3").Value) Then
                    Exit Sub
                End If
                dum = .Rows(.CurrentRow.Index - 1).Cells("gl3_code").Value & ""
                a = .Rows(.CurrentRow.Index).Cells("gl3_code").Value & ""

                .Rows(.CurrentRow.Index - 1).Cells("gl3_code").Value = DBNull.Value
                .Rows(.CurrentRow.Index).Cells("gl3_code").Value = DBNull.Value
                Validate()
                Me.myBindingSourceGL3.EndEdit()
                Me.myAdapterGL3.Update(Me.myDataSetGL3.Tables(0))

                .CurrentRow.Cells("gl3_code").Value = dum

                .Rows(.CurrentRow.Index - 1).Cells("gl3_code").Value = a
                Validate()
                Me.myBindingSourceGL3.EndEdit()
                Me.myAdapterGL3.Update(Me.myDataSetGL3.Tables(0))
            End With
            FillDataGL3()
        Catch myerror As Exception
            MsgBox(myerror.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Quotes are doubled so the text stays inside the filter's string literal before the LIKE
    ''' escaping. Typing "10" keeps codes that start with 10 and names that contain 10 anywhere.
    ''' </summary>
    Private Sub ToolStripTextBoxSearch_TextChanged(sender As System.Object, e As System.EventArgs) Handles ToolStripTextBoxSearch.TextChanged

        Dim val As String = Trim(ToolStripTextBoxSearch.Text.ToString)
        val = val.Replace("'", "''")
        val = EscapeLikeValue(val)

        myBindingSourceGL4.Filter = "gl4_code LIKE '" + val + "%' or gl4_name LIKE '%" + val + "%' "

    End Sub

    ''' <summary>
    ''' Applies the same code-prefix or name-contains filter to the all-accounts list that
    ''' ButtonAllAccounts loads.
    ''' </summary>
    Private Sub TextBoxSearchAll_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBoxSearchAll.TextChanged
        Dim val As String = Trim(TextBoxSearchAll.Text.ToString)
        val = val.Replace("'", "''")
        val = EscapeLikeValue(val)
        myBindingSourceGL4All.Filter = "gl4_code LIKE '" + val + "%' or gl4_name LIKE '%" + val + "%' "
    End Sub

    Private Sub ButtonAllAccounts_Click(sender As System.Object, e As System.EventArgs) Handles ButtonAllAccounts.Click
        FillDataGL4All()
    End Sub

    ''' <summary>
    ''' Returns True when at least one level had changes and every update ran. It returns False when
    ''' nothing changed or an error occurred. A level saved before a failure stays saved even though
    ''' the result is False.
    ''' </summary>
    Private Function SaveDataTable() As Boolean
        SaveDataTable = False

        Try
            ' DoEvents lets the wait cursor paint before the blocking database calls.
            Cursor = Cursors.WaitCursor
            Application.DoEvents()

            Dim code_log As String = ""
            Dim desc_log As String = ""

            Dim code As String = ""
            Dim desc As String = ""
            ' All three sources end their edits first, so edits still open in a grid count toward
            ' HasChanges.
            myBindingSourceGL2.EndEdit()
            myBindingSourceGL3.EndEdit()
            myBindingSourceGL4.EndEdit()
            Dim a As Integer

            If myDataSetGL2.HasChanges Then

                Me.myAdapterGL2.Update(Me.myDataSetGL2.Tables(0))

                ' The first Update brings each new row's id back into the local table, but its
                ' code stays null. Find returns the first such row, and each in turn is given a code.
                a = myBindingSourceGL2.Find("gl2_code", DBNull.Value)
                ' Each pass handles one row: a new row with id 57 gets code "57". The loop stops
                ' once Find no longer sees a null code.
                Do While a >= 0
                    Dim last_id As String = myDataSetGL2.Tables(0).Rows(a)("idgl2").ToString
                    myDataSetGL2.Tables(0).Rows(a)("gl2_code") = last_id
                    myBindingSourceGL2.EndEdit()
                    ' The second Update writes the assigned code back through the adapter.
                    Me.myAdapterGL2.Update(Me.myDataSetGL2.Tables(0))

                    a = myBindingSourceGL2.Find("gl2_code", DBNull.Value)
                Loop

                SaveDataTable = True

            End If


            ' Same insert-then-code pass for the third level, run after the second level is saved.
            If myDataSetGL3.HasChanges Then

                Me.myAdapterGL3.Update(Me.myDataSetGL3.Tables(0))

                a = myBindingSourceGL3.Find("gl3_code", DBNull.Value)
                Do While a >= 0
                    Dim last_id As String = myDataSetGL3.Tables(0).Rows(a)("idgl3").ToString
                    myDataSetGL3.Tables(0).Rows(a)("gl3_code") = last_id
                    myBindingSourceGL3.EndEdit()
                    Me.myAdapterGL3.Update(Me.myDataSetGL3.Tables(0))

                    a = myBindingSourceGL3.Find("gl3_code", DBNull.Value)
                Loop
                SaveDataTable = True
            End If

            ' By default the audit entry describes the current grid row as an UPDATE. Code and
            ' name are read before any save.
            If myDataSetGL4.HasChanges Then

                code = DataGridViewGL4.CurrentRow.Cells("gl4_code").Value & ""
                desc = DataGridViewGL4.CurrentRow.Cells("gl4_name").Value & ""

                code_log = "UPDATE"

                ' The Update brings each new row's own id back into it, so the first new row is
                ' found by its still-null id before it.
                a = myBindingSourceGL4.Find("idgl4", DBNull.Value)
                ' The row reference is kept because, once Update fills in its id, Find can no
                ' longer locate it by a null id.
                Dim newrow As DataRow = If(a >= 0, CType(myBindingSourceGL4(a), DataRowView).Row, Nothing)

                Me.myAdapterGL4.Update(Me.myDataSetGL4.Tables(0))

                ' Only the first new row found is logged as ADD. Other rows saved in the same
                ' Update get no entry of their own.
                If a >= 0 Then
                    code = newrow("gl4_code").ToString & ""
                    desc = newrow("gl4_name").ToString & ""
                    code_log = "ADD"
                    newrow("date_created") = GetServerDate()
                    myBindingSourceGL4.EndEdit()
                    Me.myAdapterGL4.Update(Me.myDataSetGL4.Tables(0))
                End If
                desc_log = code & " - " & desc

                ' One audit entry is written per save, however many detail rows changed.
                Add_Audit_Trail(code_log, "CHART", desc_log)


                SaveDataTable = True
            End If

        Catch myerror As Exception
            SaveDataTable = False
            Dim mymessage As String = ""
            ' A message containing "Column" is tested first. So "Column 'gl4_code' does not allow
            ' nulls" becomes "Column(s) cannot be empty." even if it also mentions "Duplicate".
            If myerror.Message Like "*Column*" Then
                mymessage = "Column(s) cannot be empty."
            ElseIf myerror.Message Like "*Duplicate*" Then
                mymessage = "Duplicate entry."
            Else
                mymessage = myerror.Message
            End If
            MsgBox(mymessage)
        Finally
            Cursor = Cursors.Default
        End Try

    End Function
    ''' <summary>
    ''' An open window titled "Chart of Accounts List" is brought to the front instead of opening a
    ''' second copy.
    ''' </summary>
    Private Sub ButtonList_Click(sender As System.Object, e As System.EventArgs) Handles ButtonList.Click
        For Each CForm In MDIParent1.MdiChildren
            If CForm.Text = "Chart of Accounts List" Then
                CForm.BringToFront()
                Exit Sub
            End If
        Next

        Dim myform As New frmReportNewChartOfAccounts
        myform.MdiParent = MDIParent1
        myform.Show()
        myform.Focus()
    End Sub

    Private Sub ButtonRefresh_Click(sender As System.Object, e As System.EventArgs) Handles ButtonRefresh.Click
        RefreshTables()
    End Sub

    ''' <summary>
    ''' Reloads each level from the first down to the details.
    ''' </summary>
    Private Sub RefreshTables()
        FillDataGL1()
        FillDataGL2()
        FillDataGL3()
        FillDataGL4()
    End Sub

    ''' <summary>
    ''' This handler exits on every path and never sets e.Cancel, so no GL2 edit is rejected here.
    ''' </summary>
    Private Sub DataGridViewGL2_CellValidating(sender As Object, e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridViewGL2.CellValidating
        With DataGridViewGL2
            Dim headerText = _
                .Columns(e.ColumnIndex).HeaderText

            If Not headerText.Equals("Title-Second Level") Then
                Exit Sub
            End If

        End With
    End Sub
    ''' <summary>
    ''' Neither path sets e.Cancel, so GL3 edits always pass.
    ''' </summary>
    Private Sub DataGridViewGL3_CellValidating(sender As Object, e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridViewGL3.CellValidating
        With DataGridViewGL3
            Dim headerText = _
                .Columns(e.ColumnIndex).HeaderText

            If headerText.Equals("Code") Then Exit Sub
            If headerText.Equals("No Level") Then Exit Sub

        End With
    End Sub

    ''' <summary>
    ''' Deletes the current GL3 row at once, for admins only, after a confirmation whose default
    ''' button is No. No audit entry is written for this level.
    ''' </summary>
    Private Sub ButtonDelete3rdLevel_Click(sender As System.Object, e As System.EventArgs) Handles ButtonDelete3rdLevel.Click
        Try
            If gbAdminStatus = False Then
                Exit Sub
            End If

            If DataGridViewGL3.Rows.Count <= 0 Then
                Exit Sub
            End If


            Dim dbtitle As String

            dbtitle = Text

            If MsgBox("Do you want to DELETE this item?", vbYesNo + vbCritical + vbDefaultButton2, dbtitle) = vbYes Then

                ' RemoveCurrent marks the row deleted, and Update sends the delete to the database
                ' straight away.
                myBindingSourceGL3.RemoveCurrent()
                myBindingSourceGL3.EndEdit()
                myAdapterGL3.Update(myDataSetGL3.Tables(0))
                MsgBox("Delete successful.", vbInformation, dbtitle)
            End If
        Catch myerror As Exception
            MsgBox(myerror.Message)
        End Try
    End Sub
    Private Sub ButtonAdd3rdLevel_Click(sender As System.Object, e As System.EventArgs) Handles ButtonAdd3rdLevel.Click
        AddGL3_Item()
    End Sub
    ''' <summary>
    ''' Same two-step code swap as ToolStripButtonMoveUpGL3_Click, wired to the 3rd-level move-up
    ''' button.
    ''' </summary>
    Private Sub ButtonMoveUp3rdLevel_Click(sender As System.Object, e As System.EventArgs) Handles ButtonMoveUp3rdLevel.Click
        Try
            With DataGridViewGL3
                Dim a As String
                Dim dum As String
                If .CurrentRow.Index = 0 Then
                    Exit Sub
                End If
                If IsDBNull(.CurrentRow.Cells("idgl3").Value) Then
                    Exit Sub
                End If
                dum = .Rows(.CurrentRow.Index - 1).Cells("gl3_code").Value & ""
                a = .Rows(.CurrentRow.Index).Cells("gl3_code").Value & ""

                .Rows(.CurrentRow.Index - 1).Cells("gl3_code").Value = DBNull.Value
                .Rows(.CurrentRow.Index).Cells("gl3_code").Value = DBNull.Value
                Validate()
                Me.myBindingSourceGL3.EndEdit()
                Me.myAdapterGL3.Update(Me.myDataSetGL3.Tables(0))

                .CurrentRow.Cells("gl3_code").Value = dum

                .Rows(.CurrentRow.Index - 1).Cells("gl3_code").Value = a
                Validate()
                Me.myBindingSourceGL3.EndEdit()
                Me.myAdapterGL3.Update(Me.myDataSetGL3.Tables(0))
            End With
            FillDataGL3()
        Catch myerror As Exception
            MsgBox(myerror.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the current GL2 row immediately, admin only, with the same No-default confirmation
    ''' and no audit entry.
    ''' </summary>
    Private Sub ButtonDelete2ndLevel_Click(sender As System.Object, e As System.EventArgs) Handles ButtonDelete2ndLevel.Click
        Try
            If gbAdminStatus = False Then
                Exit Sub
            End If

            If DataGridViewGL2.Rows.Count <= 0 Then
                Exit Sub
            End If


            Dim dbtitle As String

            dbtitle = Text

            If MsgBox("Do you want to DELETE this item?", vbYesNo + vbCritical + vbDefaultButton2, dbtitle) = vbYes Then

                myBindingSourceGL2.RemoveCurrent()
                myBindingSourceGL2.EndEdit()
                myAdapterGL2.Update(myDataSetGL2.Tables(0))
                MsgBox("Delete successful.", vbInformation, dbtitle)
            End If
        Catch myerror As Exception
            MsgBox(myerror.Message)
        End Try
    End Sub
    Private Sub ButtonAdd2ndLevel_Click(sender As System.Object, e As System.EventArgs) Handles ButtonAdd2ndLevel.Click
        AddGL2_Item()
    End Sub
    ''' <summary>
    ''' Same two-step swap of gl2_code with the row above, then a reload.
    ''' </summary>
    Private Sub ButtonMoveUp2ndLevel_Click(sender As System.Object, e As System.EventArgs) Handles ButtonMoveUp2ndLevel.Click
        Try
            With DataGridViewGL2
                Dim a As String
                Dim dum As String
                If .CurrentRow.Index = 0 Then
                    Exit Sub
                End If
                If IsDBNull(.CurrentRow.Cells("idgl2").Value) Then
                    Exit Sub
                End If
                dum = .Rows(.CurrentRow.Index - 1).Cells("gl2_code").Value & ""
                a = .Rows(.CurrentRow.Index).Cells("gl2_code").Value & ""

                .Rows(.CurrentRow.Index - 1).Cells("gl2_code").Value = DBNull.Value
                .Rows(.CurrentRow.Index).Cells("gl2_code").Value = DBNull.Value
                Validate()
                Me.myBindingSourceGL2.EndEdit()
                Me.myAdapterGL2.Update(Me.myDataSetGL2.Tables(0))

                .CurrentRow.Cells("gl2_code").Value = dum

                .Rows(.CurrentRow.Index - 1).Cells("gl2_code").Value = a
                Validate()
                Me.myBindingSourceGL2.EndEdit()
                Me.myAdapterGL2.Update(Me.myDataSetGL2.Tables(0))
            End With
            FillDataGL2()
        Catch myerror As Exception
            MsgBox(myerror.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the current detail row at once, for admins only, and logs it to the audit trail.
    ''' </summary>
    Private Sub ButtonDeleteDetails_Click(sender As System.Object, e As System.EventArgs) Handles ButtonDeleteDetails.Click

        Try
            If gbAdminStatus = False Then
                Exit Sub
            End If

            If DataGridViewGL4.Rows.Count <= 0 Then
                Exit Sub
            End If


            Dim dbtitle As String

            dbtitle = Text

            If MsgBox("Do you want to DELETE this item?", vbYesNo + vbCritical + vbDefaultButton2, dbtitle) = vbYes Then

                Dim code As String
                Dim descs As String
                Dim desc_log As String = ""

                code = ""
                descs = ""

                ' Code and name are read before RemoveCurrent, while the row still exists, so they
                ' can go into the log text.
                code = DataGridViewGL4.CurrentRow.Cells("gl4_code").Value & ""
                descs = DataGridViewGL4.CurrentRow.Cells("gl4_name").Value & ""

                desc_log = code & " - " & descs


                myBindingSourceGL4.RemoveCurrent()
                myBindingSourceGL4.EndEdit()
                myAdapterGL4.Update(myDataSetGL4.Tables(0))
                ' The audit entry is written only after Update succeeds. A failed delete logs
                ' nothing.
                Add_Audit_Trail("DELETE", "CHART", desc_log)
                MsgBox("Delete successful.", vbInformation, dbtitle)
            End If
        Catch myerror As Exception
            MsgBox(myerror.Message)
        End Try

    End Sub

    Private Sub ButtonAddDetails_Click(sender As System.Object, e As System.EventArgs) Handles ButtonAddDetails.Click
        AddGL4_Item()
    End Sub

    ''' <summary>
    ''' The listed headers exit early. Any other column also passes, because e.Cancel is never set.
    ''' </summary>
    Private Sub DataGridViewGL4_CellValidating(sender As Object, e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridViewGL4.CellValidating
        With DataGridViewGL4
            Dim headerText = .Columns(e.ColumnIndex).HeaderText

            If headerText.Equals("Short Name") Then
                Exit Sub
            End If
            If headerText.Equals("3rd Level Code") Then
                Exit Sub
            End If
            If headerText.Equals("Third Level Title") Then
                Exit Sub
            End If
            If headerText.Equals("Debit") Then
                Exit Sub
            End If
            If headerText.Equals("Closed") Then
                Exit Sub
            End If

        End With

    End Sub

    Private Sub DataGridViewGL3_CellValidated(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewGL3.CellValidated

    End Sub
    Private Sub DataGridViewGL2_CellValidated(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewGL2.CellValidated

    End Sub
    Private Sub DataGridViewGL4_CellValidated(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewGL4.CellValidated

    End Sub
    ''' <summary>
    ''' Opens the help page from the application's startup folder, or brings an open help window
    ''' with the same title to the front.
    ''' </summary>
    Private Sub F1Help()
        'Check if already open
        Try
            For Each CForm In MDIParent1.MdiChildren
                If CForm.Text = "Help - Chart of Accounts" Then
                    CForm.BringToFront()
                    Exit Sub
                End If
            Next

            Dim myform As New frmHelp
            myform.url_wp = Application.StartupPath + "\PelleBex Reference Manual\Chart of Accounts.html"
            myform.Text = "Help - Chart of Accounts"
            myform.MdiParent = MDIParent1
            myform.Show()
            myform.Focus()
            myform.WebBrowser1.Focus()

        Catch myerror As Exception
            MsgBox(myerror.Message)
        End Try

    End Sub
    Private Sub ButtonF1Help_Click(sender As System.Object, e As System.EventArgs) Handles ButtonF1Help.Click
        F1Help()
    End Sub

    Private Sub DataGridViewGL4_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewGL4.CellLeave

    End Sub

    ''' <summary>
    ''' Moves the current GL3 row under a different second-level account picked in
    ''' fSelectGL_2ndLevel. The change is saved immediately and the grid reloaded.
    ''' </summary>
    Private Sub ButtonChangeSecondLevel_Click(sender As System.Object, e As System.EventArgs) Handles ButtonChangeSecondLevel.Click
        If DataGridViewGL3.RowCount > 0 Then
            Dim new_account_id As String = Nothing

            new_account_id = DataGridViewGL3.CurrentRow.Cells("idgl3").Value & ""

            ' A string compared to Nothing acts as "". A row with a DBNull id gives "" and gets
            ' the warning.
            If new_account_id <> Nothing Then
                If fSelectGL_2ndLevel.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    Dim prev_gl4_name As String = Nothing
                    Dim next_gl4_name As String = Nothing
                    Dim idgl4_back As String = Nothing

                    ' next_gl4_name holds the GL3 row's own name, and prev_gl4_name holds the name
                    ' the dialog returned.
                    next_gl4_name = DataGridViewGL3.CurrentRow.Cells("gl3_name").Value
                    prev_gl4_name = fSelectGL_2ndLevel.gl4_name_return

                    If MsgBox("Change the 2nd Level of " + vbNewLine + next_gl4_name + " To " + prev_gl4_name + vbNewLine + "Continue?", vbYesNo + vbCritical + vbDefaultButton2, Text) = vbYes Then
                        idgl4_back = fSelectGL_2ndLevel.Idgl4_return

                        ' The dialog's returned id goes into idgl21, and the row is saved straight
                        ' away.
                        DataGridViewGL3.CurrentRow.Cells("idgl21").Value = idgl4_back

                        Validate()
                        myBindingSourceGL3.EndEdit()
                        myAdapterGL3.Update(myDataSetGL3.Tables(0))

                        FillDataGL3()

                    End If

                End If
            Else
                MsgBox("Please select a 3rd Level account.", vbExclamation)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Moves the current detail row under a different third-level account picked in
    ''' fSelectGL_3rdLevel. The change is saved immediately and the details reloaded.
    ''' </summary>
    Private Sub ButtonChange3rdLevel_Click(sender As System.Object, e As System.EventArgs) Handles ButtonChange3rdLevel.Click

        If DataGridViewGL4.RowCount > 0 Then
            Dim new_account_id As String = Nothing

            new_account_id = DataGridViewGL4.CurrentRow.Cells("idgl4").Value & ""

            ' As above, an unsaved row with a DBNull id reads as "" and gets the warning.
            If new_account_id <> Nothing Then
                If fSelectGL_3rdLevel.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    Dim prev_gl4_name As String = Nothing
                    Dim next_gl4_name As String = Nothing
                    Dim idgl4_back As String = Nothing

                    next_gl4_name = DataGridViewGL4.CurrentRow.Cells("gl4_name").Value
                    prev_gl4_name = fSelectGL_3rdLevel.gl4_name_return

                    If MsgBox("Change the 3rd Level of " + vbNewLine + next_gl4_name + " To " + prev_gl4_name + vbNewLine + "Continue?", vbYesNo + vbCritical + vbDefaultButton2, Text) = vbYes Then
                        idgl4_back = Nothing
                        idgl4_back = fSelectGL_3rdLevel.Idgl4_return

                        ' The chosen third-level id goes into idgl31 before the save.
                        DataGridViewGL4.CurrentRow.Cells("idgl31").Value = idgl4_back

                        Validate()
                        myBindingSourceGL4.EndEdit()
                        myAdapterGL4.Update(myDataSetGL4.Tables(0))

                        FillDataGL4()
                    End If

                End If
            Else
                MsgBox("Please select a Detailed account.", vbExclamation)
            End If

        End If

    End Sub
End Class
