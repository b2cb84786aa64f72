' Lets the user pick a collector from a grid and hands its id and "surname, firstname" back
' through the two read-only properties, after setting DialogResult to OK. When the form is first
' shown, the adapter is built by CreateAdapterCommands_Collector. FillData then loads the rows
' into a DataSet whose first table feeds both the grid and the navigator through one
' BindingSource, and the search box narrows that source with a filter. Admins or users with the
' add right can add and save rows in place, and only admins can delete. When the form closes,
' unsaved changes are offered for saving, and a failed save keeps the form open.
Option Strict Off

Imports MySql.Data.MySqlClient

Public Class frmSelectCollector

    ''' <summary>
    ''' Replaced in the Shown handler by the adapter from CreateAdapterCommands_Collector, so every
    ''' Fill and Update goes through those commands.
    ''' </summary>
    Private myAdapter As New MySqlDataAdapter
    Private myDataSet As New DataSet
    Private myBindingSource As New BindingSource
    ''' <summary>
    ''' Stays Nothing unless Select succeeds, so callers should read the return properties only
    ''' after DialogResult.OK.
    ''' </summary>
    Private idcollector1 As String
    Private collector_name As String
    ''' <summary>
    ''' Set on Load for "FILE-COLLECTOR"; together with gbAdminStatus it gates adding, saving and
    ''' the save prompt on close.
    ''' </summary>
    Private AddRight As Boolean = False
    ''' <summary>
    ''' Written by CheckforChanges and read right after it by FormClosing to decide whether closing
    ''' is cancelled.
    ''' </summary>
    Private SaveFailed As Boolean = False

    Public ReadOnly Property idcollector_return() As Object
        Get
            Return idcollector1
        End Get
    End Property

    Public ReadOnly Property collector_name_return() As Object
        Get
            Return collector_name
        End Get
    End Property

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Public Sub New()
        InitializeComponent()
        Set_DataGridview_Properties5(DataGridView)
    End Sub

    Private Sub frmSelectLoanRelease_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        TextBoxSearch.Focus()
    End Sub

    Private Sub frmSelectCollector_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is cancelled only when the save fails, so the edits are kept. This also runs
        ' after Select sets DialogResult.
        CheckforChanges()
        e.Cancel = SaveFailed
    End Sub

    Private Sub frmSelectStartingNumber_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Tab moves focus to the grid and the keypad Divide key moves it back to search; Ctrl+S
        ' goes through ButtonSave so its rights check still applies.
        If e.KeyCode = Keys.Tab Then DataGridView.Focus()
        If e.KeyCode = Keys.Divide Then TextBoxSearch.Focus()
        If e.KeyCode = Keys.Down AndAlso e.Modifiers = Keys.Control Then
            AddNewRecord()
        End If
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            ButtonSave.PerformClick()
        End If
    End Sub

    Private Sub frmSelectCollector_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        AddRight = GetAddRight(gsUserID, "FILE-COLLECTOR")
    End Sub

    Private Sub frmSelectLoanRelease_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        Try
            ' Lets the form finish painting before the query blocks the UI thread.
            Application.DoEvents()
            myAdapter = CreateAdapterCommands_Collector()
            FillData()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FillData()
        Try
            ' Clearing first makes a reload replace the rows rather than merge them, and keeps
            ' Tables(0) as the collector table.
            myDataSet.Tables.Clear()
            myAdapter.Fill(myDataSet, "collector")
            myBindingSource.DataSource = (myDataSet.Tables(0))
            DataGridView.DataSource = myBindingSource
            BindingNavigator.BindingSource = myBindingSource

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub TextBoxSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxSearch.TextChanged
        Dim lookfor As String = Trim(TextBoxSearch.Text.ToString).Replace("'", "''")
        lookfor = EscapeLikeValue(lookfor)
        ' Surname must start with the text, while first name may contain it anywhere. *, %, [ and ]
        ' are put in brackets so they match as plain text. Quotes are
        ' doubled so a name like O'Brien keeps the expression valid: "surname LIKE 'O''Brien%' or
        ' firstname LIKE '%O''Brien%' ".
        myBindingSource.Filter = "surname LIKE '" & lookfor & "%' or firstname LIKE '%" & lookfor & "%' "
    End Sub

    Private Sub ButtonSelectLoan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelect.Click
        If DataGridView.RowCount > 0 Then
            ' A collector just added has no id until it is saved.
            If IsDBNull(DataGridView.CurrentRow.Cells("idcollector").Value) AndAlso Not SaveDataTable() Then Exit Sub
            idcollector1 = Convert.ToString(DataGridView.CurrentRow.Cells("idcollector").Value)
            collector_name = Convert.ToString(DataGridView.CurrentRow.Cells("surname").Value)
            collector_name = collector_name & ", " & DataGridView.CurrentRow.Cells("firstname").Value
            Me.DialogResult = DialogResult.OK
        Else
            ' With an empty grid, Select answers Cancel, so the caller gets no id.
            Me.DialogResult = DialogResult.Cancel
        End If
    End Sub

    Private Sub DataGridView_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView.CellDoubleClick
        ButtonSelect.PerformClick()
    End Sub

    Private Sub DataGridViewLoan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ButtonSelect.PerformClick()
        End Select
    End Sub

    ''' <summary>
    ''' Returns True when there was nothing to save or the update went through. Returns False after
    ''' showing an error, and callers use it as a gate. After the first Update, the first row that
    ''' still holds DBNull in idcollector is given the value from GetLastID, and the table is
    ''' updated again so that value is sent too. Find returns only the first match, so only one row
    ''' is handled per call.
    ''' </summary>
    Private Function SaveDataTable() As Boolean
        Dim bResult As Boolean = False
        Try
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            If DataGridView.Rows.Count > 0 Then
                ' Validate and EndEdit push the cell being edited into its DataRow, so HasChanges
                ' and Update see it.
                Me.Validate()
                myBindingSource.EndEdit()
                If myDataSet.HasChanges Then
                    myAdapter.Update(myDataSet.Tables(0))
                    Dim itsme As String
                    Dim pos As Integer
                    pos = myBindingSource.Find("idcollector", DBNull.Value)
                    If pos >= 0 Then
                        itsme = GetLastID()
                        DataGridView.Rows(pos).Cells("idcollector").Value = itsme
                        myBindingSource.EndEdit()
                        myAdapter.Update(myDataSet.Tables(0))
                    End If
                End If
            End If
            bResult = True

        Catch ex As Exception
            ' Errors are sorted by their text: a message containing "Column" is shown as an
            ' empty-column warning, one containing "Duplicate" as a duplicate warning, and any
            ' other is shown as is.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If
        Finally
            Me.Cursor = Cursors.Default
        End Try

        Return bResult
    End Function

    Private Sub ToolStripButtonAddCollector_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonAddCollector.Click
        AddNewRecord()
    End Sub

    Private Sub ToolStripButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonDelete.Click
        Try
            ' Deleting needs admin status; the add right alone does nothing here.
            If Not gbAdminStatus Then Exit Sub
            If DataGridView.Rows.Count <= 0 Then Exit Sub
            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                Me.Validate()
                ' RemoveCurrent marks the row deleted, and the Update below sends the delete to
                ' the database at once.
                myBindingSource.RemoveCurrent()
                myBindingSource.EndEdit()
                myAdapter.Update(myDataSet.Tables(0))
                MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")
            End If
        Catch ex As Exception
            ' A refused delete whose message contains "CONSTRAINT" gets a short warning. On any
            ' error FillData reloads, so the row that was removed locally shows again.
            If ex.Message Like "*CONSTRAINT*" Then
                MsgBox("Cannot delete this item.", MsgBoxStyle.Exclamation, "Delete")
            Else
                MsgBox(ex.Message)
            End If
            FillData()
        End Try
    End Sub

    Private Sub CheckforChanges()
        ' Reset on each call so an earlier failure doesn't block a later close.
        SaveFailed = False
        Try
            ' Without rights, no prompt is shown, and pending edits are dropped when the form
            ' closes.
            If Not (gbAdminStatus Or AddRight) Then Exit Sub
            Me.Validate()
            myBindingSource.EndEdit()
            If myDataSet.HasChanges Then
                ' Answering No lets the close go ahead, and the edits are lost.
                If MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Me.Text) = _
                                    MsgBoxResult.Yes Then
                    myAdapter.Update(myDataSet.Tables(0))
                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End If
            End If
        Catch ex As Exception
            SaveFailed = True
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If
        End Try
    End Sub

    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        Try
            ' Saving does nothing without rights or when the grid is empty.
            If Not (gbAdminStatus Or AddRight) Then Exit Sub
            If DataGridView.Rows.Count > 0 Then
                If SaveDataTable() Then MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DataGridView.Focus()
        End Try
    End Sub

    Private Sub AddNewRecord()
        Try
            If Not (gbAdminStatus Or AddRight) Then Exit Sub
            ' Pending edits are saved first; if that fails, no blank row is added.
            If Not SaveDataTable() Then Exit Sub


            ' Clears the search filter, since a blank surname would not match it and the new row
            ' would be hidden from the grid.
            myBindingSource.Filter = ""
            Dim newRow As DataRow = myDataSet.Tables(0).NewRow()
            newRow("surname") = DBNull.Value
            newRow("firstname") = DBNull.Value
            newRow("midname") = DBNull.Value
            ' The entry date comes from GetServerDate, and the user and project columns come from
            ' gsUserID and ProjectID.
            newRow("date_entered") = GetServerDate()
            newRow("closed") = False
            newRow("date_closed") = DBNull.Value
            newRow("idusers") = gsUserID
            newRow("idproject") = ProjectID
            myDataSet.Tables(0).Rows.Add(newRow)

            ' Moves to the last row, where the new row is, and puts the cursor in its surname
            ' cell, ready for typing.
            myBindingSource.MoveLast()
            DataGridView.Focus()
            DataGridView.CurrentCell = DataGridView("surname", DataGridView.CurrentRow.Index)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
