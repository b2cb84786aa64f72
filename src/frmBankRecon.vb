' Reconciles issued checks against the bank for the current ProjectID through a master grid of
' banks and a detail grid of that bank's check numbers. The Shown event builds both data adapters
' and fills the bank list. Each change of bank row then refills the check grid for that row's
' idbank_our. Bank rows are added, closed, reopened and removed through the bank adapter. In-bank
' tags, page numbers and bank amounts are written to check_out by direct UPDATE commands, while
' the grid cells are set by hand so they match without a refetch.
Imports MySql.Data.MySqlClient
Public Class frmBankRecon
    ''' <summary>
    ''' Bank-side data. The adapter created here is replaced in frmBankCompany_Shown, so the bank
    ''' grid has no usable commands before that event runs.
    ''' </summary>
    Dim myAdapterBankOur As New MySqlDataAdapter
    Dim myDataSetBankOur As New DataSet
    Dim myBindingSourceBankOur As New BindingSource
    ''' <summary>
    ''' Check-side data, refilled by FillDataCheck each time the selected bank changes. Its
    ''' Tables(0) is always the table from the most recent fill.
    ''' </summary>
    Dim myAdapterCheck As New MySqlDataAdapter
    Dim myDataSetCheck As New DataSet
    Dim myBindingSourceCheck As New BindingSource
    ''' <summary>
    ''' One instance of each dialog is kept for the form's lifetime and reused on every Add Bank or
    ''' Print.
    ''' </summary>
    Dim fSelectGL As New frmSelectGL_All
    Dim fReportBankRecon As New frmReportBankRecon
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Both grids get the shared grid setup before Load reaches them by column name.
    ''' </summary>
    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Set_DataGridview_Properties5(DataGridViewBankOur)
        Set_DataGridview_Properties5(DataGridViewCheck)
        With DataGridViewCheck
        End With
    End Sub

    Private Sub frmCheckIssuance_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Tab is taken over to swap focus between the two grids. SuppressKeyPress stops the normal
        ' tab order from also moving focus.
        Select Case e.KeyCode
            Case Keys.F1
            Case Keys.Tab
                If DataGridViewBankOur.Focused Then
                    DataGridViewCheck.Focus()
                ElseIf DataGridViewCheck.Focused Then
                    DataGridViewBankOur.Focus()
                End If
                e.SuppressKeyPress = True
        End Select
    End Sub
    Private Sub frmBankCompany_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Columns are looked up by name here, before Shown binds any data. Every name used in this
        ' handler must already exist in the grids when Load runs, or Columns(name) returns Nothing
        ' and the property set throws.
        With DataGridViewBankOur
            .Columns("bankname").DisplayIndex = 0
            .Columns("gl4_code").DisplayIndex = 1
            .Columns("date_entered").DisplayIndex = 2
            .Columns("closed1").DisplayIndex = 3
            .Columns("date_closed").DisplayIndex = 4
            .Columns("idbank_our").DisplayIndex = 5
            .Columns("idusers").DisplayIndex = 6
        End With
        ' Locks every check column except the amounts, flags and ids left out of this list. In
        ' practice bank_amount is the column meant to be typed into, and
        ' DataGridViewCheck_CellEndEdit reacts to the end of any edit.
        With DataGridViewCheck
            .Columns("inbank").ReadOnly = True
            .Columns("page_number").ReadOnly = True
            .Columns("cancelled").ReadOnly = True
            .Columns("check_num").ReadOnly = True
            .Columns("difference").ReadOnly = True
            .Columns("check_date").ReadOnly = True
            .Columns("payee").ReadOnly = True
            .Columns("doc_num").ReadOnly = True
            .Columns("batch").ReadOnly = True
        End With
        DataGridViewBankOur.Focus()
    End Sub
    ''' <summary>
    ''' DoEvents lets the form paint before the adapters are built and the bank query runs.
    ''' FillDataBankOur must come after CreateAdapterCommands_BankCompanyEdit, because it sets a
    ''' parameter on that adapter's SelectCommand.
    ''' </summary>
    Private Sub frmBankCompany_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Try
            Application.DoEvents()
            myAdapterBankOur = CreateAdapterCommands_BankCompanyEdit()
            myAdapterCheck = CreateAdapterCommands_CheckNumberBankRecon()
            FillDataBankOur()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub FillDataBankOur()
        Try
            ' Clearing the tables first keeps Fill from merging into an old table, so Tables(0) is
            ' always the fresh result and the grid and navigator are rebound to it.
            myDataSetBankOur.Tables.Clear()
            myAdapterBankOur.SelectCommand.Parameters("@idproject").Value = ProjectID
            myAdapterBankOur.Fill(myDataSetBankOur, "table")
            myBindingSourceBankOur.DataSource = myDataSetBankOur.Tables(0)
            DataGridViewBankOur.DataSource = myBindingSourceBankOur
            BindingNavigatorBankOur.BindingSource = myBindingSourceBankOur
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the check numbers of the bank in the current bank-grid row. If there is no current
    ''' row, the CurrentRow access throws, the catch shows the message, and the check grid keeps its
    ''' previous contents.
    ''' </summary>
    Private Sub FillDataCheck()
        Dim idbank_our As String
        Try
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            ' The value read here is passed into @idbank_our. Callers check it against DBNull
            ' before calling this method.
            idbank_our = DataGridViewBankOur.CurrentRow.Cells("idbank_our").Value
            myDataSetCheck.Tables.Clear()
            myAdapterCheck.SelectCommand.Parameters("@idproject").Value = ProjectID
            myAdapterCheck.SelectCommand.Parameters("@idbank_our").Value = idbank_our
            myAdapterCheck.Fill(myDataSetCheck, "check")
            myBindingSourceCheck.DataSource = myDataSetCheck.Tables(0)
            DataGridViewCheck.DataSource = myBindingSourceCheck
            BindingNavigatorCheck.BindingSource = myBindingSourceCheck
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Restores the cursor whether or not the fill failed, since the wait cursor is set
            ' before the Try body can throw.
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub ToolStripButtonAddBank_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonAddBank.Click
        AddBank()
    End Sub
    ''' <summary>
    ''' Only admins get past the first check. Everyone else returns silently with no message.
    ''' </summary>
    Private Sub AddBank()
        Dim newdatarow As DataRow = Nothing
        Try
            If gbAdminStatus = False Then
                Exit Sub
            End If
            If fSelectGL.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Builds the bank row from the GL account picked in the dialog. date_entered comes
                ' from GetServerDate, and the row starts as not closed with no close date.
                newdatarow = myDataSetBankOur.Tables(0).NewRow()
                newdatarow("idgl4") = fSelectGL.Idgl4_return
                newdatarow("gl4_code") = fSelectGL.gl4_code_return
                newdatarow("bankname") = fSelectGL.gl4_name_return
                newdatarow("date_entered") = GetServerDate()
                newdatarow("closed") = False
                newdatarow("date_closed") = DBNull.Value
                newdatarow("idusers") = gsUserID
                myDataSetBankOur.Tables(0).Rows.Add(newdatarow)
                ' EndEdit commits the binding source, and Update then sends the Added row through
                ' the bank adapter's insert command.
                myBindingSourceBankOur.EndEdit()
                myAdapterBankOur.Update(myDataSetBankOur.Tables(0))
                ' Refilling reloads the table from the server, so the grid shows rows as stored
                ' rather than the local copy. MoveLast then selects the last row of the refilled
                ' list before the GL account is flagged and its checks are loaded.
                FillDataBankOur()
                myBindingSourceBankOur.MoveLast()
                Set_BankCompany(fSelectGL.Idgl4_return)
                FillDataCheck()
                DataGridViewBankOur.Focus()
            End If
        Catch ex As Exception
            ' Drops the unsaved bank row, if Rows.Add put one in the table.
            If newdatarow IsNot Nothing AndAlso newdatarow.RowState = DataRowState.Added Then
                newdatarow.Table.Rows.Remove(newdatarow)
            End If
            ' Like with "Duplicate*" matches any message starting with that word, as MySQL
            ' duplicate-key errors do ("Duplicate entry ... for key ..."). Those errors get a
            ' short warning, and all other errors show their raw text.
            If ex.Message Like "Duplicate*" Then
                MsgBox("Duplicate entry.", MsgBoxStyle.Exclamation, "Add Bank")
            Else
                MsgBox(ex.Message)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Admin-only delete with a No-default prompt. Any exception is reported as the record having
    ''' transactions, and the refill restores a row that RemoveCurrent took out locally but the
    ''' server kept.
    ''' </summary>
    Private Sub ToolStripButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim idgl4 As String
        Try
            If gbAdminStatus = False Then
                Exit Sub
            End If
            Dim ans As Integer
            ans = MsgBox("Do you want to DELETE this item?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, Me.Text)
            If ans = vbYes Then
                Application.DoEvents()
                ' idgl4 must be read before RemoveCurrent, because after removal the position
                ' points at a different row.
                idgl4 = myDataSetBankOur.Tables(0).Rows(myBindingSourceBankOur.Position).Item("idgl4")
                myBindingSourceBankOur.RemoveCurrent()
                Validate()
                myBindingSourceBankOur.EndEdit()
                myAdapterBankOur.Update(myDataSetBankOur.Tables(0))
                ReSet_BankCompany(idgl4)
            End If
        Catch ex As Exception
            MsgBox("Deletion failed." & vbCrLf & "This record has transactions.", MsgBoxStyle.Critical, "Delete Function")
            FillDataBankOur()
        End Try
    End Sub

    ''' <summary>
    ''' Reacts only when the clicked content is the closed1 cell of the current row. Its present
    ''' value decides the direction, so True asks to reopen and False asks to close.
    ''' </summary>
    Private Sub DataGridViewBankOur_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewBankOur.CellContentClick
        With DataGridViewBankOur
            If .CurrentRow.Cells("closed1").Selected Then
                If .CurrentRow.Cells("closed1").Value = True Then
                    UnCloseItem()
                Else
                    CloseItem()
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Marks the current bank closed with the server date. Validate commits the grid's pending edit
    ''' and EndEdit commits the binding source; without both steps Update would not see the changed
    ''' row.
    ''' </summary>
    Private Sub CloseItem()
        Try
            Dim ans As Integer
            ans = MsgBox("Do you want to CLOSE this item?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, Me.Text)
            If ans = vbYes Then
                Application.DoEvents()
                With DataGridViewBankOur
                    .CurrentRow.Cells("closed1").Value = True
                    .CurrentRow.Cells("date_closed").Value = GetServerDate()
                End With
                Validate()
                myBindingSourceBankOur.EndEdit()
                myAdapterBankOur.Update(myDataSetBankOur.Tables(0))
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Mirror of CloseItem: it clears closed1 and sets date_closed back to DBNull, then saves
    ''' through the same adapter.
    ''' </summary>
    Private Sub UnCloseItem()
        Try
            Dim ans As Integer
            ans = MsgBox("Do you want to UNCLOSE this item?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, Me.Text)
            If ans = vbYes Then
                Application.DoEvents()
                With DataGridViewBankOur
                    .CurrentRow.Cells("closed1").Value = False
                    .CurrentRow.Cells("date_closed").Value = DBNull.Value
                End With
                Validate()
                myBindingSourceBankOur.EndEdit()
                myAdapterBankOur.Update(myDataSetBankOur.Tables(0))
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Sets batch on the current check row and saves it. The check adapter's UpdateCommand writes
    ''' batch to check_num keyed by idcheck_num.
    ''' </summary>
    Private Sub BatchCheck()
        Try
            Dim ans As Integer
            ans = MsgBox("Batch check?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, Me.Text)
            If ans = vbYes Then
                Application.DoEvents()
                With DataGridViewCheck
                    .CurrentRow.Cells("batch").Value = True
                End With
                Validate()
                myBindingSourceCheck.EndEdit()
                myAdapterCheck.Update(myDataSetCheck.Tables(0))
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Reverse of BatchCheck. It clears batch, then saves it the same way.
    ''' </summary>
    Private Sub UnBatchCheck()
        Try
            Dim ans As Integer
            ans = MsgBox("UN-Batch check?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, Me.Text)
            If ans = vbYes Then
                Application.DoEvents()
                With DataGridViewCheck
                    .CurrentRow.Cells("batch").Value = False
                End With
                Validate()
                myBindingSourceCheck.EndEdit()
                myAdapterCheck.Update(myDataSetCheck.Tables(0))
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub DataGridViewBankOur_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridViewBankOur.KeyDown

    End Sub

    ''' <summary>
    ''' Runs on every change of bank row. Zero rows, or a new row with no idbank_our yet, leaves the
    ''' check grid as it is.
    ''' </summary>
    Private Sub DataGridViewBankOur_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewBankOur.SelectionChanged
        If DataGridViewBankOur.RowCount <= 0 Then
            Exit Sub
        End If
        ' Clearing the check search fires its TextChanged handler. That resets the check filter to
        ' '%%' before the new bank's checks are loaded.
        ToolStripTextBoxSearchCheck.Text = ""
        If Not IsDBNull(DataGridViewBankOur.CurrentRow.Cells("idbank_our").Value) Then
            FillDataCheck()
        End If
    End Sub

    ''' <summary>
    ''' Lets through only digits and backspace (character code 8). Any other key has its character
    ''' replaced before the box receives it.
    ''' </summary>
    Private Sub TextBoxStartingNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If Char.IsNumber(e.KeyChar) = False And Asc(e.KeyChar) <> 8 Then
            e.KeyChar = ""
        End If
    End Sub
    Private Sub TextBoxNumberItems_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If Char.IsNumber(e.KeyChar) = False And Asc(e.KeyChar) <> 8 Then
            e.KeyChar = ""
        End If
    End Sub

    Private Sub ToolStripButtonSearchBank_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSearchBank.Click
        SearchBank()
    End Sub
    ''' <summary>
    ''' Filters the bank list as the user types. Text is trimmed and single quotes are doubled, so
    ''' O'Neil becomes bankname LIKE '%O''Neil%', a valid filter expression that matches anywhere in
    ''' the name.
    ''' </summary>
    Private Sub SearchBank()
        Try
            Dim myfilter As String
            myfilter = "bankname LIKE '%" & Trim(ToolStripTextBoxSearchBank.Text).ToString.Replace("'", "''") & "%'"
            myBindingSourceBankOur.Filter = myfilter
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub ToolStripTextBoxSearchBank_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripTextBoxSearchBank.TextChanged
        SearchBank()
    End Sub

    Private Sub ToolStripButtonSearchCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSearchCheck.Click
        SearchCheck()
    End Sub
    ''' <summary>
    ''' Same substring filter as SearchBank, applied to check_num in the check binding source. An
    ''' empty box gives '%%'.
    ''' </summary>
    Private Sub SearchCheck()
        Try
            Dim myfilter As String
            myfilter = "check_num LIKE '%" & Trim(ToolStripTextBoxSearchCheck.Text).ToString.Replace("'", "''") & "%'"
            myBindingSourceCheck.Filter = myfilter
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub ToolStripTextBoxSearchCheck_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripTextBoxSearchCheck.TextChanged
        SearchCheck()
    End Sub
    Private Sub ToolStripButtonRemoveBank_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonRemoveBank.Click
        RemoveBank()
    End Sub
    ''' <summary>
    ''' Admin-only removal of the current bank row. idgl4 is captured before RemoveCurrent and
    ''' passed to ReSet_BankCompany once the delete reaches the server.
    ''' </summary>
    Private Sub RemoveBank()
        Dim idgl4 As String
        Try
            If gbAdminStatus = False Then
                Exit Sub
            End If
            Dim ans As Integer
            ans = MsgBox("Remove bank from check issuance?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, Me.Text)
            If ans = vbYes Then
                idgl4 = DataGridViewBankOur.CurrentRow.Cells("idgl4").Value
                myBindingSourceBankOur.RemoveCurrent()
                myBindingSourceBankOur.EndEdit()
                myAdapterBankOur.Update(myDataSetBankOur.Tables(0))
                ReSet_BankCompany(idgl4)
            End If
        Catch ex As Exception
            ' On failure the refill reloads the bank list from the server, which brings back the
            ' row RemoveCurrent took out locally.
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
            FillDataBankOur()
        End Try
    End Sub
    Private Sub ButtonTagInbank_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTagInbank.Click
        Inbank_Check()
    End Sub
    ''' <summary>
    ''' Builds the check-grid adapter. Each parameter is tied to a source column, so Update fills it
    ''' from the matching field of each changed row.
    ''' </summary>
    Private Function CreateAdapterCommands_CheckNumberBankRecon() As MySqlDataAdapter
        Dim add As New MySqlDataAdapter
        ' The LEFT JOINs keep every check_num row for the bank, including those with no check_out
        ' record; for those rows the check_out, tran and doc_num columns come back null.
        add.SelectCommand = New MySqlCommand("SELECT inbank, co.page_number, t.cancelled, c.check_num, co.check_amount, co.bank_amount, co.difference, co.check_date,co.payee, d.doc_num, c.batch, c.used,c.idbank_our, c.idcheck_num, c.idproject, co.idcheck_out FROM check_num c LEFT JOIN check_out co ON c.idcheck_num=co.idcheck_num LEFT JOIN tran t ON co.idtran=t.idtran LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num WHERE c.idproject=@idproject AND c.idbank_our=@idbank_our ORDER BY c.check_num", myConn)
        add.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        add.SelectCommand.Parameters.Add("@idbank_our", MySqlDbType.Int16, 2, "idbank_our")

        ' Insert, update and delete all touch only check_num. The check_out columns shown in the
        ' grid (inbank, page_number, bank_amount, difference) are written separately by
        ' Inbank_Check and DataGridViewCheck_CellEndEdit.
        add.InsertCommand = New MySqlCommand("INSERT INTO check_num SET idproject=@idproject, idbank_our=@idbank_our, " & _
        "check_num=@check_num, used=@used, batch=@batch", myConn)
        add.InsertCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        add.InsertCommand.Parameters.Add("@idbank_our", MySqlDbType.Int16, 2, "idbank_our")
        add.InsertCommand.Parameters.Add("@check_num", MySqlDbType.VarChar, 16, "check_num")
        add.InsertCommand.Parameters.Add("@used", MySqlDbType.Bit, 1, "used")
        add.InsertCommand.Parameters.Add("@batch", MySqlDbType.Bit, 1, "batch")

        add.UpdateCommand = New MySqlCommand("UPDATE check_num SET idproject=@idproject, idbank_our=@idbank_our," & _
        " check_num=@check_num, used=@used, batch=@batch WHERE idcheck_num=@idcheck_num", myConn)
        add.UpdateCommand.Parameters.Add("@idcheck_num", MySqlDbType.Int16, 2, "idcheck_num")
        add.UpdateCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        add.UpdateCommand.Parameters.Add("@idbank_our", MySqlDbType.Int16, 2, "idbank_our")
        add.UpdateCommand.Parameters.Add("@check_num", MySqlDbType.VarChar, 16, "check_num")
        add.UpdateCommand.Parameters.Add("@used", MySqlDbType.Bit, 1, "used")
        add.UpdateCommand.Parameters.Add("@batch", MySqlDbType.Bit, 1, "batch")

        ' Deletes are keyed by idcheck_num alone, taken from the row's own column.
        add.DeleteCommand = New MySqlCommand("DELETE FROM check_num WHERE idcheck_num=@idcheck_num", myConn)
        add.DeleteCommand.Parameters.Add("@idcheck_num", MySqlDbType.Int16, 2, "idcheck_num")

        Return add
    End Function

    ''' <summary>
    ''' Reloads the current bank's checks, with the same guards and filter reset as the bank grid's
    ''' SelectionChanged handler.
    ''' </summary>
    Private Sub ButtonRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonRefresh.Click
        If DataGridViewBankOur.RowCount <= 0 Then
            Exit Sub
        End If
        ToolStripTextBoxSearchCheck.Text = ""
        If Not IsDBNull(DataGridViewBankOur.CurrentRow.Cells("idbank_our").Value) Then
            FillDataCheck()
        End If
    End Sub
    ''' <summary>
    ''' Toggles the in-bank tag of the current check. Untagging clears inbank, page_number,
    ''' bank_amount and difference in check_out. Tagging stores the page number and assumes the bank
    ''' cleared the full check amount, so the difference starts at 0.
    ''' </summary>
    Private Sub Inbank_Check()
        Dim myCommand As New MySqlCommand
        Dim idcheck_out As String
        Dim inbank As Boolean = False
        Dim check_amount, bank_amount, difference As Double
        Dim page_number As Integer = 0
        Try
            With DataGridViewCheck
                ' Appending "" turns a DBNull idcheck_out, as on a check number with no check_out
                ' row, into an empty string instead of throwing.
                idcheck_out = .CurrentRow.Cells("idcheck_out").Value & ""
                ' A null inbank counts as not tagged, so the tag branch is taken.
                If Not IsDBNull(.CurrentRow.Cells("inbank").Value) Then
                    inbank = .CurrentRow.Cells("inbank").Value
                End If
                If inbank = True Then
                    If MsgBox("Untagged Inbank check?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, Me.Text) = vbYes Then
                        Application.DoEvents()
                        page_number = 0
                        check_amount = 0
                        bank_amount = 0
                        With DataGridViewCheck
                            .CurrentRow.Cells("inbank").Value = DBNull.Value
                            .CurrentRow.Cells("bank_amount").Value = DBNull.Value
                            .CurrentRow.Cells("page_number").Value = DBNull.Value
                            .CurrentRow.Cells("difference").Value = DBNull.Value
                        End With
                        myCommand.Connection = myConn
                        myCommand.CommandText = "UPDATE check_out SET inbank=null,page_number=null,bank_amount=null,difference=null WHERE idcheck_out=@idcheck_out"
                        myCommand.Parameters.AddWithValue("@idcheck_out", idcheck_out)
                        myCommand.ExecuteNonQuery()
                    End If
                Else
                    If MsgBox("Tag Inbank check?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, Me.Text) = vbYes Then
                        Application.DoEvents()
                        ' page_number comes from NumericUpDownPageNumber. Its Decimal value is
                        ' converted because the column and parameter use an integer.
                        page_number = Convert.ToInt32(NumericUpDownPageNumber.Value)
                        ' If check_amount is null, this conversion throws before any cell is
                        ' changed, and the catch shows the message.
                        check_amount = .CurrentRow.Cells("check_amount").Value
                        bank_amount = 0
                        ' The grid cells are set by hand to match the UPDATE below, because the
                        ' check adapter never writes these check_out columns.
                        With DataGridViewCheck
                            .CurrentRow.Cells("inbank").Value = True
                            .CurrentRow.Cells("bank_amount").Value = check_amount
                            .CurrentRow.Cells("page_number").Value = page_number
                            .CurrentRow.Cells("difference").Value = 0
                        End With
                        myCommand.Connection = myConn
                        myCommand.CommandText = "UPDATE check_out SET inbank='1',page_number=@page_number,bank_amount=@bank_amount,difference=0 WHERE idcheck_out=@idcheck_out"
                        myCommand.Parameters.AddWithValue("@page_number", page_number)
                        myCommand.Parameters.AddWithValue("@bank_amount", check_amount)
                        myCommand.Parameters.AddWithValue("@idcheck_out", idcheck_out)
                        myCommand.ExecuteNonQuery()
                    End If
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myCommand.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Runs after editing any check cell that was not made read-only. Whichever cell was edited, it
    ''' recomputes difference from that row's check_amount and bank_amount. Answering No leaves the
    ''' edited value in the grid but writes nothing to the database.
    ''' </summary>
    Private Sub DataGridViewCheck_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewCheck.CellEndEdit
        Dim myCommand As New MySqlCommand
        Dim idcheck_out As String
        Dim bank_amount, check_amount, difference As Double
        Try
            With DataGridViewCheck
                idcheck_out = .CurrentRow.Cells("idcheck_out").Value & ""
                If MsgBox("Change bank amount?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, Me.Text) = vbYes Then
                    Application.DoEvents()
                    ' Both amounts are read from the row. A null in either one throws here, the
                    ' catch shows the message, and nothing is sent.
                    check_amount = .CurrentRow.Cells("check_amount").Value
                    bank_amount = .CurrentRow.Cells("bank_amount").Value
                    difference = 0
                    ' difference is the check amount minus the bank amount, rounded to cents. For
                    ' example, 1500.00 - 1450.25 gives 49.75, and a bank amount of 1520.00 gives
                    ' -20.00.
                    difference = Math.Round(check_amount - bank_amount, 2)
                    With DataGridViewCheck
                        .CurrentRow.Cells("difference").Value = difference
                    End With
                    myCommand.Connection = myConn
                    myCommand.CommandText = "UPDATE check_out SET bank_amount=@bank_amount,difference=@difference WHERE idcheck_out=@idcheck_out"
                    myCommand.Parameters.AddWithValue("@bank_amount", bank_amount)
                    myCommand.Parameters.AddWithValue("@difference", difference)
                    myCommand.Parameters.AddWithValue("@idcheck_out", idcheck_out)
                    myCommand.ExecuteNonQuery()
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myCommand.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' The grid reuses one editing TextBox across cells. The handler is always removed first so it
    ''' is never attached twice, and then added back only while the bank_amount cell is being
    ''' edited, so other columns accept any text.
    ''' </summary>
    Private Sub DataGridViewCheck_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridViewCheck.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            Dim tb As TextBox
            With DataGridViewCheck
                tb = CType(e.Control, TextBox)
                RemoveHandler tb.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
                If .CurrentRow.Cells("bank_amount").Selected Then
                    AddHandler tb.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Opens the reconciliation report for the selected bank. Nothing opens when no row is current
    ''' or the row has no idbank_our yet.
    ''' </summary>
    Private Sub ButtonPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrint.Click
        If DataGridViewBankOur.CurrentRow Is Nothing Then
            Exit Sub
        End If
        If Not IsDBNull(DataGridViewBankOur.CurrentRow.Cells("idbank_our").Value) Then
            ' The id and name are handed over through the report form's public fields before the
            ' modal ShowDialog call, which is when that form reads them.
            fReportBankRecon.idbank_pass = DataGridViewBankOur.CurrentRow.Cells("idbank_our").Value
            fReportBankRecon.bankname_pass = DataGridViewBankOur.CurrentRow.Cells("bankname").Value
            fReportBankRecon.ShowDialog()
        End If
    End Sub
End Class
