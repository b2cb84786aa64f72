' Lets the user edit the client_category table in a grid. The grid is bound through a
' BindingSource to a DataSet that a MySQL data adapter fills. The adapter is built when the form
' is first shown, and FillData reloads the table whenever the search box text changes. Adding a
' row first saves pending edits, then appends a blank row with a null idclient_category, locking
' navigation and turning Close into Cancel until a save succeeds or the user cancels. Saving,
' deleting and closing all hand the DataSet changes to the same adapter, and a failed save on
' close cancels the closing.
Imports MySql.Data.MySqlClient
Imports System.Windows.Forms.DataGridView
Public Class frmClientCategory

    Private myAdapter As MySqlDataAdapter = New MySqlDataAdapter()
    Private myDataSet As DataSet = New DataSet()
    Private myBindingSource As BindingSource = New BindingSource
    ''' <summary>
    ''' Set by CheckforChanges when its save throws; FormClosing reads it right after to decide
    ''' whether to cancel.
    ''' </summary>
    Private bCloseSaveFailed As Boolean

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' The button reads Cancel only while a new row is being added, as set by AddNewRecord;
        ' cancelling re-enables navigation and drops unsaved blank rows instead of closing.
        If btnClose.Text = "Cancel" Then
            BindingNavigator.Enabled = True
            btnClose.Text = "Close"
            ' Resetting DialogResult to None keeps the form from closing on this click.
            Me.DialogResult = Windows.Forms.DialogResult.None

            'DELETE EXISTING BLANK ROW
            Dim c As Integer = myBindingSource.Find("idclient_category", DBNull.Value)
            ' Find returns -1 once no row has a null id, so the loop removes such rows one at a
            ' time, searching again after each removal because indexes shift.
            While c >= 0
                myBindingSource.RemoveAt(c)
                c = myBindingSource.Find("idclient_category", DBNull.Value)
            End While
        Else
            Me.Close()
        End If
    End Sub

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Call Set_DataGridview_Properties5(DataGridView)

    End Sub
    ''' <summary>
    ''' Setting the text raises TextChanged only if the box held text, which reloads the grid with
    ''' all rows. With unsaved changes the text is kept, so they are not dropped.
    ''' </summary>
    Private Sub frmSelectLoanRelease_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        If Not myDataSet.HasChanges Then TextBoxSearch.Text = ""
        TextBoxSearch.Focus()
    End Sub
    Private Sub frmClientType_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Call CheckforChanges()
        If bCloseSaveFailed Then e.Cancel = True
    End Sub
    ''' <summary>
    ''' Ctrl+Down adds a row, Ctrl+S runs the Save button's click handler, and the keypad Divide key
    ''' jumps to the search box.
    ''' </summary>
    Private Sub frmSelectBank_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Down AndAlso e.Modifiers = Keys.Control Then
            Call AddNewRecord()
        End If

        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            ButtonSave.PerformClick()
        End If

        If e.KeyCode = Keys.Divide Then
            TextBoxSearch.Focus()
        End If

    End Sub
    Private Sub frmSelectLoanRelease_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown
        Try
            ' Processes pending window messages so the form finishes painting before the query
            ' runs.
            Application.DoEvents()

            'GET PARAMETERS
            myAdapter = CreateAdapterCommands_ClientCategory()
            ' FillData needs the adapter built first, since it sets the @client_category parameter
            ' on the adapter's SelectCommand.
            Call FillData()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FillData()
        Try
            ' Clearing the tables discards any unsaved edits, so the reload shows only what the
            ' query returns.
            myDataSet.Tables.Clear()
            ' The search text gets a trailing %, e.g. AB becomes AB%, and an empty box becomes %
            ' alone.
            myAdapter.SelectCommand.Parameters("@client_category").Value = TextBoxSearch.Text & "%"
            myAdapter.Fill(myDataSet, "client_category")
            ' Rebinding is needed each time because Tables.Clear discards the old table and Fill
            ' creates a new one.
            myBindingSource.DataSource = myDataSet.Tables(0)
            DataGridView.DataSource = myBindingSource
            BindingNavigator.BindingSource = myBindingSource
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub TextBoxSearch_TextChanged(sender As Object, e As System.EventArgs) Handles TextBoxSearch.TextChanged
        Call FillData()
    End Sub

#Region "DataGridView"

    ''' <summary>
    ''' Trims the edited value and stores an empty result as DBNull, so an all-space entry becomes
    ''' null rather than a blank string.
    ''' </summary>
    Private Sub DataGridView_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView.CellEndEdit
        With DataGridView
            ' Get the cell value being edited (new value) and trim it
            Dim str As String = Trim(Convert.ToString(.CurrentRow.Cells(e.ColumnIndex).Value))
            ' Check if the new value is an empty string
            If str = "" Then
                ' Set the value to DBNull.Value
                .CurrentRow.Cells(e.ColumnIndex).Value = DBNull.Value
            Else
                ' Update the value of the cell with the trimmed value
                .CurrentRow.Cells(e.ColumnIndex).Value = str
            End If
        End With
    End Sub

    ''' <summary>
    ''' Upper-cases text in any text editing cell, so entries typed in the grid are stored in
    ''' capitals.
    ''' </summary>
    Private Sub DataGridView_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridView.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            DirectCast(e.Control, TextBox).CharacterCasing = CharacterCasing.Upper
        End If
    End Sub

#End Region

    Private Sub ToolStripButtonAddLoanCharges_Type_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonAddLoanCharges_Type.Click
        Call AddNewRecord()
    End Sub

    ''' <summary>
    ''' Returns True when there is nothing to save or the update succeeds, and False after showing a
    ''' message when anything throws; AddNewRecord adds a row only on True.
    ''' </summary>
    Private Function SaveDataTable() As Boolean
        SaveDataTable = False
        Try
            Cursor = Cursors.WaitCursor
            Application.DoEvents()
            If DataGridView.Rows.Count > 0 Then
                ' Validate commits the grid's pending cell edit and EndEdit pushes the current row
                ' into the DataTable, so HasChanges can see it.
                Me.Validate()
                myBindingSource.EndEdit()
                If myDataSet.HasChanges() Then
                    'SAVE QUERY HERE
                    myAdapter.Update(myDataSet.Tables(0))

                    'Get last ID
                    Dim row_index As Integer = myBindingSource.Find("idclient_category", DBNull.Value)
                    ' A row still holding a null id after the update is the newly inserted one;
                    ' filling its id from GetLastID stops it matching the null-id searches used by
                    ' Cancel and the duplicate handler.
                    If row_index >= 0 Then
                        Dim lastID As String = GetLastID()
                        DataGridView.Rows(row_index).Cells("idclient_category").Value = lastID
                    End If

                End If
            End If
            Return True
        Catch ex As Exception
            ' Errors are told apart only by matching text in the exception message.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)

                ' On a duplicate, the blank row is removed so the user can start the entry again.
                Dim row_index As Integer = myBindingSource.Find("idclient_category", DBNull.Value)
                If row_index >= 0 Then
                    myBindingSource.RemoveAt(row_index)
                End If

            Else
                MsgBox(ex.Message)
            End If
        Finally
            Cursor = Cursors.Default
        End Try
    End Function

    ''' <summary>
    ''' SaveDataTable catches its own errors and returns False, so the message below is the usual
    ''' failure path; this Catch only sees errors raised outside it.
    ''' </summary>
    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        Dim bSaved As Boolean = False
        Try
            bSaved = SaveDataTable()
            If bSaved = False Then
                MsgBox("Save not successful.", MsgBoxStyle.Information, Me.Text)
            End If

        Catch ex As Exception
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If

        Finally
            ' These reset only when the save worked, so a failed save stays in add mode.
            If bSaved Then
                BindingNavigator.Enabled = True
                btnClose.Text = "Close"
            End If
        End Try
    End Sub

    Private Sub ToolStripButtonTranDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonTranDelete.Click
        Try
            ' Users without admin status get no prompt; the click does nothing.
            If gbAdminStatus = False Then
                Exit Sub
            End If
            If myDataSet.Tables(0).Rows.Count <= 0 Then Exit Sub
            If MsgBox("Do you want to DELETE this item?", CType(MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Critical, MsgBoxStyle), Me.Text) = MsgBoxResult.Yes Then
                Application.DoEvents()
                ' RemoveCurrent marks the selected row deleted, and the helper then receives the
                ' adapter and table to carry out the deletion.
                myBindingSource.RemoveCurrent()
                myBindingSource.EndEdit()
                UpdatePuttingBackFailedDeletes(myAdapter, myDataSet.Tables(0))
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub AddNewRecord()
        Try
            'SAVE FIRST
            If SaveDataTable() = True Then
                Dim NewRecord = myDataSet.Tables(0).NewRow()
                ' The null id marks this row as unsaved; Cancel, SaveDataTable and its duplicate
                ' handler find the row by that null.
                NewRecord("idclient_category") = DBNull.Value
                NewRecord("client_category") = DBNull.Value
                myDataSet.Tables(0).Rows.Add(NewRecord)
                myBindingSource.MoveLast()
                DataGridView.Focus()
                ' Navigation stays locked and Close reads Cancel until a save succeeds or Cancel
                ' is clicked.
                BindingNavigator.Enabled = False
                btnClose.Text = "Cancel"
            End If

        Catch ex As Exception
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Out of range*" Then
                MsgBox("Out of range. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Closing goes ahead when the user declines, and is cancelled when the save fails.
    ''' </summary>
    Private Sub CheckforChanges()
        ' Reset on each call so an earlier failure doesn't block a later close.
        bCloseSaveFailed = False
        Try
            Me.Validate()
            myBindingSource.EndEdit()
            If myDataSet.HasChanges Then
                If MsgBox("Your changes haven't been saved yet. Do you want to save them?", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Information, MsgBoxStyle), Me.Text) = MsgBoxResult.Yes Then
                    'SAVE CODE HERE
                    myAdapter.Update(myDataSet.Tables(0))
                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End If
            End If
        Catch ex As Exception
            bCloseSaveFailed = True
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If
        End Try

    End Sub
End Class
