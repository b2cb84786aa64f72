' Manages the pool of document numbers for the current ProjectID, grouped by document type. The
' type list feeds a grid of doc_num rows, each left-joined to tran for its date, and the grid lets
' the user generate runs of numbers, delete unused ones, flip the used flag and filter by text.
' All edits go into the single table in myDataSetDocNum, which is bound through
' myBindingSourceDocNum, and myAdapterDocNum's commands write them back. Shown must build the
' adapter commands before any load. Closing the form offers to save pending changes.
Imports MySql.Data.MySqlClient

Public Class frmDocumentIssuance
    ''' <summary>
    ''' Carries the select, insert, update and delete commands, so every save of the shared table
    ''' goes through this adapter, including rows loaded by the search adapter below.
    ''' </summary>
    Dim myAdapterDocNum As New MySqlDataAdapter
    Dim myAdapterDocNum1 As New MySqlDataAdapter
    ''' <summary>
    ''' Holds one table, which is rebuilt on every load and search; grid, navigator and adding code
    ''' all read Tables(0).
    ''' </summary>
    Dim myDataSetDocNum As New DataSet
    Dim myBindingSourceDocNum As New BindingSource
    Dim strt As Threading.Thread
    ''' <summary>
    ''' Stays False until the type list is bound in Shown, so binding the list box does not trigger
    ''' a load before the adapter commands and list are ready.
    ''' </summary>
    Dim loaded_data As Boolean = False

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Lists every document type except 'FB', sorted by description, with iddoc_type as the value
    ''' used to filter doc_num; a failure only shows its message and leaves the list empty.
    ''' </summary>
    Private Sub ShowSelectRows_DocType()
        Dim myCommand As New MySqlCommand
        Dim myadapter As New MySqlDataAdapter
        Dim myDataset As New DataSet
        Dim sqlstr As String

        Try
            myDataset.Tables.Clear()
            myCommand.Connection = myConn
            sqlstr = "SELECT iddoc_type, doc_type, description " &
                "FROM doc_type " &
                "WHERE doc_type <> 'FB' " &
                "ORDER BY description"
            myCommand.CommandText = sqlstr
            myadapter.SelectCommand = myCommand
            myadapter.Fill(myDataset, "doc_type")
            With ListBox1
                .DataSource = myDataset.Tables(0)
                .ValueMember = "iddoc_type"
                .DisplayMember = "description"
            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub frmDocumentIssuance_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The user is only asked to save; e.Cancel is never set, so the form closes whatever is
        ' chosen.
        CheckforChanges()
    End Sub

    Private Sub frmDocumentIssuance_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Caps the padded digit width at 12 until a prefix is typed; the prefix handlers then
        ' lower it to 12 minus the prefix length.
        NumericUpDownNumberZeroes.Maximum = 12
    End Sub

    Private Sub frmDocumentIssuance_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Order matters: the select command must exist before ShowSelectedRows_DocNum sets its
        ' parameters, and loaded_data is raised only after the list is bound.
        CreateAdapterCommands_DocNum()
        ShowSelectRows_DocType()
        loaded_data = True
        If ListBox1.Items.Count > 0 Then
            ' The first type is selected and its numbers loaded explicitly, so the grid is filled
            ' once the form appears.
            ListBox1.SelectedIndex = 0
            ShowSelectedRows_DocNum()
        Else
            'no available document type
        End If
    End Sub

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True

        'custom for document number used/unused
        Set_DataGridview_Properties5(dgvDocNum)

        With dgvDocNum
            ' Full-row selection is what lets the delete handler walk SelectedRows.
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
        End With
    End Sub

    Private Sub CreateAdapterCommands_DocNum()
        Dim selectSQL As String
        Dim selectSQL1 As String

        ' The LEFT JOIN keeps numbers that have no transaction; their doc_date comes back as
        ' DBNull.
        selectSQL = "SELECT d.iddoc_num, d.idproject, d.iddoc_type, d.doc_num, d.used, t.doc_date " &
            "FROM doc_num d " &
            "LEFT JOIN tran t ON d.iddoc_num=t.iddoc_num " &
            "WHERE d.idproject=@idproject AND d.iddoc_type=@iddoc_type " &
            "ORDER BY iddoc_num"
        myAdapterDocNum.SelectCommand = New MySqlCommand(selectSQL, myConn)
        myAdapterDocNum.SelectCommand.Parameters.Add("@idproject", MySqlDbType.VarChar, 25, "idproject")
        myAdapterDocNum.SelectCommand.Parameters.Add("@iddoc_type", MySqlDbType.VarChar, 25, "iddoc_type")

        ' Same query as above plus a LIKE filter on doc_num, used only by the search box.
        selectSQL1 = "SELECT d.iddoc_num, d.idproject, d.iddoc_type, d.doc_num, d.used, t.doc_date " &
            "FROM doc_num d " &
            "LEFT JOIN tran t ON d.iddoc_num=t.iddoc_num " &
            "WHERE d.idproject=@idproject AND d.iddoc_type=@iddoc_type AND d.doc_num like @doc_num " &
            "ORDER BY iddoc_num"
        myAdapterDocNum1.SelectCommand = New MySqlCommand(selectSQL1, myConn)
        myAdapterDocNum1.SelectCommand.Parameters.Add("@idproject", MySqlDbType.VarChar, 25, "idproject")
        myAdapterDocNum1.SelectCommand.Parameters.Add("@iddoc_type", MySqlDbType.VarChar, 25, "iddoc_type")
        myAdapterDocNum1.SelectCommand.Parameters.Add("@doc_num", MySqlDbType.VarChar, 25, "doc_num")

        ' Insert parameters take their values from the named columns of each Added row; iddoc_num
        ' is left to the database.
        myAdapterDocNum.InsertCommand = New MySqlCommand("INSERT INTO doc_num SET idproject=@idproject, iddoc_type=@iddoc_type, doc_num=@doc_num,used=@used", myConn)
        myAdapterDocNum.InsertCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        myAdapterDocNum.InsertCommand.Parameters.Add("@iddoc_type", MySqlDbType.Int16, 2, "iddoc_type")
        myAdapterDocNum.InsertCommand.Parameters.Add("@doc_num", MySqlDbType.VarString, 10, "doc_num")
        myAdapterDocNum.InsertCommand.Parameters.Add("@used", MySqlDbType.Bit, 1, "used")

        ' Modified rows write back only the used column, so edits to other grid cells are not
        ' stored by this command.
        myAdapterDocNum.UpdateCommand = New MySqlCommand("UPDATE doc_num SET used=@used WHERE iddoc_num=@iddoc_num", myConn)
        myAdapterDocNum.UpdateCommand.Parameters.Add("@iddoc_num", MySqlDbType.Int16, 2, "iddoc_num")
        myAdapterDocNum.UpdateCommand.Parameters.Add("@used", MySqlDbType.Bit, 1, "used")

        myAdapterDocNum.DeleteCommand = New MySqlCommand("DELETE FROM doc_num WHERE iddoc_num=@iddoc_num", myConn)
        myAdapterDocNum.DeleteCommand.Parameters.Add("@iddoc_num", MySqlDbType.Int16, 2, "iddoc_num")
    End Sub

    'Show the data from the doc_num table by the specified iddoc_type
    Private Sub ShowSelectedRows_DocNum()
        Try
            ProgressBar1.Value = 0
            lblStatus.Text = "Loading. Please wait..."
            Cursor = Cursors.WaitCursor
            Application.DoEvents()

            ' Clearing first makes Fill build a fresh "doc_num" table instead of adding rows to
            ' the previous type's rows.
            myDataSetDocNum.Tables.Clear()
            ' SelectedValue is the iddoc_type of the chosen list item, because ValueMember was set
            ' to that column.
            myAdapterDocNum.SelectCommand.Parameters("@iddoc_type").Value = ListBox1.SelectedValue
            myAdapterDocNum.SelectCommand.Parameters("@idproject").Value = ProjectID

            myAdapterDocNum.Fill(myDataSetDocNum, "doc_num")
            ' The binding source is re-pointed at the new table on each load, and grid and
            ' navigator follow it.
            myBindingSourceDocNum.DataSource = myDataSetDocNum.Tables(0)
            dgvDocNum.DataSource = myBindingSourceDocNum
            BindingNavigator1.BindingSource = myBindingSourceDocNum

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Cursor = Cursors.Default
            lblStatus.Text = "Ready."
        End Try
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        Try
            Dim rec_counter As Integer = 0
            Dim rec_count_prod_status As Double = 0

            ' Count and starting number are required, but the prefix may be empty.
            If txtNumberItems.Text = Nothing Or txtStartingNumber.Text = Nothing Then Exit Sub

            ProgressBar1.Value = 0
            lblStatus.Text = "Adding documents. Please wait..."
            Cursor = Cursors.WaitCursor
            Application.DoEvents()

            Dim i As Integer
            ' Val gives 0 for text it cannot read, and a count of 0 adds no rows.
            Dim N As Integer = Val(txtNumberItems.Text)
            Dim X As String = txtStartingNumber.Text
            Dim DocNum As String = ""
            ' Takes that many zeros from a ten-zero string; a width above 10 still yields only ten
            ' zeros.
            Dim Zeroes As String = Strings.Right("0000000000", Convert.ToInt32(NumericUpDownNumberZeroes.Value))
            If CheckBoxPreceedingZeroes.Checked = True Then
                ' Str puts a leading space before positive numbers, which Trim removes. Example:
                ' width 5 and start "42" give X = "00000" & "42".
                X = Zeroes & Trim(Str(Val(Trim(X))))
            End If
            Dim prefix_length As Integer = Len(txtPrefix.Text)
            For i = 1 To N
                If CheckBoxPreceedingZeroes.Checked = True Then
                    ' Keeps the last width characters of X. Example: "0000042" with width 5 and
                    ' prefix "INV" gives "INV00042".
                    DocNum = txtPrefix.Text & Strings.Right(X, Convert.ToInt32(NumericUpDownNumberZeroes.Value))
                Else
                    DocNum = txtPrefix.Text & X
                End If
                ' The new row is only marked Added in the table; it reaches the database when
                ' SaveDataTable runs the insert command.
                Dim myNewRowDocNum As DataRow = myDataSetDocNum.Tables(0).NewRow()
                myNewRowDocNum.Item("idproject") = ProjectID
                myNewRowDocNum.Item("iddoc_type") = ListBox1.SelectedValue
                myNewRowDocNum.Item("doc_num") = DocNum
                myNewRowDocNum.Item("used") = False
                'add new data to the dataset table
                myDataSetDocNum.Tables(0).Rows.Add(myNewRowDocNum)
                If CheckBoxPreceedingZeroes.Checked = True Then
                    ' Each step re-pads the next value: "0000042" gives Val 42, then 43, then
                    ' "0000043". Without padding the next value is just "43".
                    X = Zeroes & Trim(Str(Val(Trim(X)) + 1))
                Else
                    X = Trim(Str(Val(Trim(X)) + 1))
                End If

                ' Example: i = 1 and N = 3 give 33.33, which becomes 33 when stored in the integer
                ' Value.
                ProgressBar1.Value = (i / N) * 100

            Next

            'save data
            If SaveDataTable() Then
                ' Reloading picks up the database-assigned iddoc_num values and join dates for the
                ' new rows.
                ShowSelectedRows_DocNum()
                MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
            Else
                'did not save
            End If

            lblStatus.Text = "Adding documents. Done..."
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Try
            ' SaveDataTable returns False when nothing changed, and also after it has shown its
            ' own error, so no extra message is needed here.
            If SaveDataTable() Then
                MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                lblStatus.Text = "Save successful."
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click

        Try
            Dim myRow As DataGridViewRow
            Dim isUsed As Boolean
            Dim iddoc_num As String
            Dim DocNumID As String

            ' 308 is Yes/No with an exclamation icon and No as the default button; 6 is the Yes
            ' result.
            If MsgBox("Do you want to DELETE this item?", 308, Me.Text) = 6 Then
                lblStatus.Text = "Deleting data..."
                Cursor = Cursors.WaitCursor
                Application.DoEvents()

                If dgvDocNum.SelectedRows.Count > 0 Then
                    For Each myRow In dgvDocNum.SelectedRows
                        isUsed = myRow.Cells("used").Value()
                        ' Selected rows flagged used are skipped without a message.
                        If isUsed = False Then
                            iddoc_num = myRow.Cells("iddoc_num").Value()

                            'delete data from tran
                            Call DeleteTransaction(iddoc_num)
                            'delete data from dataset
                            myBindingSourceDocNum.RemoveAt(myRow.Index)
                        End If
                    Next
                Else
                    'get doc_num ID, in this form, doc_num ID is iddoc_num
                    DocNumID = dgvDocNum.CurrentRow.Cells("iddoc_num").Value()
                    'delete data from tran
                    Call DeleteTransaction(DocNumID)
                    'delete data from dataset
                    myBindingSourceDocNum.RemoveCurrent()
                End If

                ' Rows removed from the binding source are marked Deleted in the table, so this
                ' save runs the delete command for each of them.
                If SaveDataTable() Then
                    MsgBox("Delete successful.", MsgBoxStyle.Information, Me.Text)
                    lblStatus.Text = "Delete successful."
                Else
                    MsgBox("Delete failed.", MsgBoxStyle.Information, Me.Text)
                End If


            Else
                'cancel 
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub txtStartingNumber_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtStartingNumber.KeyPress
        ' Enter moves through the fields in the order prefix, starting number, count, Add button.
        If e.KeyChar = Chr(13) Then
            txtNumberItems.Focus()
            e.Handled = True
        End If
        ' Replacing the key with Chr(0) drops any character that is not a digit, except backspace
        ' (8).
        If Char.IsNumber(e.KeyChar) = False And Not Asc(e.KeyChar) = 8 Then e.KeyChar = Chr(0)

    End Sub

    Private Sub txtNumberItems_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNumberItems.KeyPress
        If e.KeyChar = Chr(13) Then
            btnAdd.Focus()
            e.Handled = True
        End If
        If Char.IsNumber(e.KeyChar) = False And Not Asc(e.KeyChar) = 8 Then e.KeyChar = Chr(0)
    End Sub

    Private Sub txtPrefix_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPrefix.KeyPress
        If e.KeyChar = Chr(13) Then
            txtStartingNumber.Focus()
            e.Handled = True
        End If
        ' The prefix takes letters and backspace only.
        If Char.IsLetter(e.KeyChar) = False And Not Asc(e.KeyChar) = 8 Then e.KeyChar = Chr(0)
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        ' Ignores the selection changes raised while the list is first being bound.
        If loaded_data = False Then Exit Sub

        ' The entry fields are cleared so a run set up for one type is not added under the next
        ' type.
        txtPrefix.Text = ""
        txtNumberItems.Text = ""
        txtStartingNumber.Text = ""
        ShowSelectedRows_DocNum()
    End Sub

    Private Sub CheckforChanges()
        Try
            If myDataSetDocNum.HasChanges() = True Then
                ' 64 + 4 is the information icon with Yes/No buttons. This save calls the adapter
                ' directly, without the Validate and EndEdit steps used in SaveDataTable.
                If MsgBox("Data has changed. Do you want to save it?", 64 + 4, Me.Text) = 6 Then
                    Cursor = Cursors.WaitCursor
                    Application.DoEvents()
                    myAdapterDocNum.Update(myDataSetDocNum.Tables(0))
                    MsgBox("Save successfully.", MsgBoxStyle.Information, Me.Text)
                End If

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim worker As System.ComponentModel.BackgroundWorker = sender
        Dim rec_counter As Integer = 0

        ' Runs the same adapter save on the worker thread, with the number of affected rows as its
        ' result.
        e.Result = myAdapterDocNum.Update(myDataSetDocNum.Tables(0))
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        lblStatus.Text = "Done."
    End Sub

    Private Function SaveDataTable() As Boolean
        SaveDataTable = False

        Try
            Cursor = Cursors.WaitCursor
            Application.DoEvents()

            ' Validate and EndEdit commit a cell still being edited into the table, so HasChanges
            ' and Update can see it.
            Me.Validate()
            myBindingSourceDocNum.EndEdit()

            ' Returns True only when there were changes and Update did not throw.
            If myDataSetDocNum.HasChanges() Then
                myAdapterDocNum.Update(myDataSetDocNum.Tables(0))
                SaveDataTable = True
            End If

        Catch ex As Exception
            ' The database error is matched by text with Like patterns, and anything not matched
            ' is shown as it is.
            If ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Please try again.", MsgBoxStyle.Exclamation, "Product")
            ElseIf ex.Message Like "*Column 'idclient*" Then
                MsgBox("Supplier Name cannot be empty.", MsgBoxStyle.Exclamation, "Product")
            Else
                MsgBox(ex.Message)
            End If
            ' Reloading after a failure throws away the pending rows, so the grid again matches
            ' the database.
            ShowSelectedRows_DocNum()
        Finally
            Cursor = Cursors.Default
        End Try
    End Function

    Private Sub CheckBoxPreceedingZeroes_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxPreceedingZeroes.CheckedChanged
        If CheckBoxPreceedingZeroes.Checked = True Then
            NumericUpDownNumberZeroes.Enabled = True
        Else
            NumericUpDownNumberZeroes.Enabled = False
        End If
        ' Keeps prefix length plus padded digits at or under 12. Example: prefix "INV" allows at
        ' most 9 digits.
        NumericUpDownNumberZeroes.Maximum = 12 - Len(txtPrefix.Text)
    End Sub

    Private Sub txtPrefix_TextChanged(sender As Object, e As EventArgs) Handles txtPrefix.TextChanged
        NumericUpDownNumberZeroes.Maximum = 12 - Len(txtPrefix.Text)
    End Sub

    ''' <summary>
    ''' Removes every tran row for the given number; errors are shown and swallowed, and the command
    ''' is always disposed.
    ''' </summary>
    Private Function DeleteTransaction(iddoc_num As String) As Boolean
        DeleteTransaction = False
        Dim myCommand As New MySqlCommand
        Dim SQLQuery As String
        Try


            myCommand.Connection = myConn
            SQLQuery = "DELETE FROM tran " &
            "WHERE iddoc_num=@iddoc_num"
            myCommand.CommandText = SQLQuery
            myCommand.Parameters.AddWithValue("@iddoc_num", iddoc_num)
            myCommand.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
            myCommand.Dispose()

        End Try

    End Function

    Private Sub dgvDocNum_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDocNum.CellClick

    End Sub

    ''' <summary>
    ''' Shows only the numbers of the current project and type whose doc_num contains the search
    ''' text.
    ''' </summary>
    Private Sub FillData()
        Dim sqlstr As String

        Try
            myDataSetDocNum.Tables.Clear()
            myAdapterDocNum1.SelectCommand.Parameters("@idproject").Value = ProjectID
            myAdapterDocNum1.SelectCommand.Parameters("@iddoc_type").Value = ListBox1.SelectedValue
            ' The text is wrapped in % on both sides, so "12" matches "INV0012" and "INV1200".
            myAdapterDocNum1.SelectCommand.Parameters("@doc_num").Value = "%" & txtSearch.Text & "%"
            myAdapterDocNum1.Fill(myDataSetDocNum, 0)
            ' The same binding source is reused, so the navigator follows the filtered rows
            ' without being rebound.
            myBindingSourceDocNum.DataSource = myDataSetDocNum.Tables(0)
            dgvDocNum.DataSource = myBindingSourceDocNum

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub txtSearch_TextChanged(sender As Object, e As EventArgs) Handles txtSearch.TextChanged
        FillData()
    End Sub

    Private Sub ButtonTagAsUsed_Click(sender As Object, e As EventArgs) Handles ButtonTagAsUsed.Click
        Tag_Used()
    End Sub

    Private Sub Tag_Used()
        Try
            Dim rowcount, pos As Integer
            Dim MyDataTable As DataTable
            Dim used As Boolean
            Dim doc_num_id As Integer


            If dgvDocNum.RowCount > 0 Then
                ' The current item of the binding source is mapped to its index in the table's
                ' rows, so the shown row is tagged whatever the grid's sort or deleted rows.
                pos = myDataSetDocNum.Tables(0).Rows.IndexOf(CType(myBindingSourceDocNum.Current, DataRowView).Row)
                MyDataTable = myDataSetDocNum.Tables(0)

                ' A number marked used can return to unused only when it has no transaction. An
                ' unused number can become used only when one exists.
                used = MyDataTable.Rows(pos).Item("used")
                doc_num_id = MyDataTable.Rows(pos).Item("iddoc_num")

                If used = True Then
                    'check existence of id on transaction, Return value >=1, hence exists on transaction. Hence check if value >0
                    If ModuleFunctionLoan.Check_DocNum_Exist_Doc_Num(doc_num_id) > 0 Then
                        MsgBox("Document number has transaction. " & vbCrLf & "Editing not allowed.", MsgBoxStyle.Exclamation)
                    Else
                        If MsgBox("Tag this item as UN-USED?", 308, Me.Text) = MsgBoxResult.Yes Then
                            MyDataTable.Rows(pos).Item("used") = False
                            Me.Validate()
                            myBindingSourceDocNum.EndEdit()
                            ' Only this row is Modified, so the update command writes just its
                            ' used flag.
                            myAdapterDocNum.Update(myDataSetDocNum.Tables(0))
                        End If
                    End If
                Else
                    'check existence of id on transaction, Return value >=1, hence exists on transaction. Hence check if value >0
                    If ModuleFunctionLoan.Check_DocNum_Exist_Doc_Num(doc_num_id) > 0 Then

                        ' MsgBoxResult.Yes is the value 6 that the other handlers compare against.
                        If MsgBox("Tag this item as USED?", 308, Me.Text) = MsgBoxResult.Yes Then
                            MyDataTable.Rows(pos).Item("used") = True
                            Me.Validate()
                            myBindingSourceDocNum.EndEdit()
                            myAdapterDocNum.Update(myDataSetDocNum.Tables(0))
                        End If
                    Else
                        MsgBox("Document number has no transaction." & vbCrLf & "Editing not allowed.", MsgBoxStyle.Exclamation)
                    End If
                End If


            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub


End Class
