' Lets the user list, search, add, edit and delete client branch rows in a grid bound to a MySQL
' table. The adapter is built when the form is first shown, and FillData reloads the data set
' whenever the search text changes. New rows go in with a null idclient_branch, and that null is
' how save, cancel and duplicate handling find the unsaved row. While a new row is pending, the
' navigator is disabled and the Close button reads Cancel. Unsaved changes are offered for saving
' when the form closes.
Imports MySql.Data.MySqlClient

Public Class frmClientBranch

    Dim myAdapter As New MySqlDataAdapter
    Dim myDataSet As New DataSet
    Dim myBindingSource As New BindingSource
    Dim mySaveOnCloseFailed As Boolean

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' The Cancel caption is set only by AddNewRecord, so this branch discards rows that were
        ' added but never saved.
        If btnClose.Text = "Cancel" Then
            BindingNavigator.Enabled = True
            btnClose.Text = "Close"

            ' Clearing DialogResult keeps a modal form open after this click, so Cancel only drops
            ' the pending row.
            Me.DialogResult = Windows.Forms.DialogResult.None

            Dim selectedRowIndex As Integer
            ' Find returns -1 when no row has a null id, so the loop removes every unsaved new
            ' row, not only the first.
            selectedRowIndex = myBindingSource.Find("idclient_branch", System.DBNull.Value)
            While selectedRowIndex >= 0
                myBindingSource.RemoveAt(selectedRowIndex)
                selectedRowIndex = myBindingSource.Find("idclient_branch", System.DBNull.Value)
            End While
        Else
            Me.Close()
        End If
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Set_DataGridview_Properties5(DataGridView)

        ' The hidden idclient_branch column stays bound because the save and cancel logic look
        ' rows up by it.
        With Me.DataGridView

            .Columns.Add(New DataGridViewTextBoxColumn() With _
                             {.DataPropertyName = "idclient_branch", _
                              .HeaderText = "idclient_branch", _
                              .Name = "idclient_branch", _
                             .Visible = False})

            ' MaxInputLength caps typed branch names at 20 characters.
            .Columns.Add(New DataGridViewTextBoxColumn() With _
                             {.DataPropertyName = "client_branch", _
                              .HeaderText = "Client Type", _
                              .Name = "client_branch", _
                              .Width = 100, _
                              .MaxInputLength = 20, _
                             .SortMode = DataGridViewColumnSortMode.NotSortable, _
                             .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill})
        End With

    End Sub

    Private Sub frmSelectLoanRelease_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Setting the text reloads the grid through TextChanged only when the box was not already
        ' empty. With unsaved changes the text is kept, so they are not dropped.
        If Not myDataSet.HasChanges Then TextBoxSearch.Text = ""
        TextBoxSearch.Focus()
    End Sub

    Private Sub frmClientType_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Closing is cancelled only when a chosen save fails, so answering No discards the changes.
        CheckforChanges()
        If mySaveOnCloseFailed Then e.Cancel = True
    End Sub

    ''' <summary>
    ''' Ctrl+Down adds a row, Ctrl+S saves through the Save button, and the keypad Divide key jumps
    ''' to the search box.
    ''' </summary>
    Private Sub frmSelectBank_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Down AndAlso e.Modifiers = Keys.Control Then
            AddNewRecord()
        End If

        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            ButtonSave.PerformClick()
        End If

        If e.KeyCode = Keys.Divide Then
            TextBoxSearch.Focus()
        End If

    End Sub

    Private Sub frmSelectBank_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub frmSelectLoanRelease_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            ' DoEvents lets the form finish painting before the adapter is built and the query
            ' runs.
            Application.DoEvents()

            myAdapter = CreateAdapterCommands_ClientBranch()
            FillData()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub FillData()
        Try
            ' Clearing the tables makes Fill create a fresh table, so Tables(0) is always the
            ' latest result and old rows are never merged in.
            myDataSet.Tables.Clear()
            ' The search text becomes a prefix pattern, so "NO" is sent as "NO%" and an empty box
            ' as "%".
            myAdapter.SelectCommand.Parameters("@client_branch").Value = TextBoxSearch.Text & "%"

            myAdapter.Fill(myDataSet, "client_branch")

            myBindingSource.DataSource = myDataSet.Tables(0)

            DataGridView.DataSource = myBindingSource
            BindingNavigator.BindingSource = myBindingSource

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub TextBoxSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxSearch.TextChanged
        FillData()
    End Sub

    Private Sub DataGridView_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView.CellEndEdit
        With DataGridView
            Dim str As String
            ' Cell values are trimmed after each edit. "  NORTH " is stored as "NORTH", and a
            ' blank or all-space cell becomes DBNull rather than an empty string.
            str = Trim(Convert.ToString(.CurrentRow.Cells(e.ColumnIndex).Value))
            If str = "" Then
                .CurrentRow.Cells(e.ColumnIndex).Value = System.DBNull.Value
            Else
                .CurrentRow.Cells(e.ColumnIndex).Value = str
            End If
        End With
    End Sub

    Private Sub DataGridView_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridView.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            ' Grid text is upper-cased as it is typed.
            CType(e.Control, TextBox).CharacterCasing = CharacterCasing.Upper
        End If
    End Sub

    Private Sub ToolStripButtonAddLoanCharges_Type_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonAddLoanCharges_Type.Click
        AddNewRecord()
    End Sub

    ''' <summary>
    ''' Returns True when there was nothing to save or the update succeeded. When the catch handles
    ''' an exception, the function ends without a Return, so it yields False. Callers rely on that
    ''' False to stop further work.
    ''' </summary>
    Private Function SaveDataTable() As Boolean
        Dim rowindex As Integer
        Dim selectedRowIndex As Integer

        Try

            Cursor = Cursors.WaitCursor
            Application.DoEvents()

            If DataGridView.Rows.Count > 0 Then
                ' Validate and EndEdit commit the cell being edited, so HasChanges sees it.
                Me.Validate()
                myBindingSource.EndEdit()

                If myDataSet.HasChanges Then
                    myAdapter.Update(myDataSet.Tables(0))

                    ' After the update, the row that still has a null id is the one just inserted,
                    ' so it receives the key from GetLastID.
                    selectedRowIndex = myBindingSource.Find("idclient_branch", System.DBNull.Value)

                    If selectedRowIndex >= 0 Then
                        Dim myLastID As String

                        myLastID = GetLastID()

                        DataGridView.Rows(selectedRowIndex).Cells("idclient_branch").Value = myLastID
                    End If
                End If
            End If

            Return True
        Catch ex As Exception
            ' Errors are sorted by their message text, so any message containing "Column" is
            ' reported as an empty column.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)

                ' On a duplicate, the unsaved new row is removed so the user can add it again.
                selectedRowIndex = myBindingSource.Find("idclient_branch", System.DBNull.Value)

                If selectedRowIndex >= 0 Then myBindingSource.RemoveAt(selectedRowIndex)

            Else
                MsgBox(ex.Message)
            End If

        Finally
            Cursor = Cursors.Default
        End Try

    End Function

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
            ' Only a successful save ends the add-row state and restores the Close caption.
            If bSaved Then
                BindingNavigator.Enabled = True
                btnClose.Text = "Close"
            End If
        End Try
    End Sub

    Private Sub ToolStripButtonTranDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonTranDelete.Click
        Try
            ' Deleting does nothing unless gbAdminStatus is True.
            If gbAdminStatus = False Then
                Exit Sub
            End If

            If myDataSet.Tables(0).Rows.Count <= 0 Then
                Exit Sub
            End If

            If MsgBox("Do you want to DELETE this item?", _
                        CType(MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, MsgBoxStyle), Me.Text) = MsgBoxResult.Yes Then

                Application.DoEvents()

                ' The row is removed from the binding source first and then written to the
                ' database through UpdatePuttingBackFailedDeletes.
                myBindingSource.RemoveCurrent()
                myBindingSource.EndEdit()
                UpdatePuttingBackFailedDeletes(myAdapter, myDataSet.Tables(0))

            End If

        Catch ex As Exception
            MsgBox(ex.Message)

        Finally

        End Try
    End Sub

    Private Sub AddNewRecord()

        Try

            ' The current edits are saved before a new row is added. If that save fails, no row is
            ' added.
            If SaveDataTable() = False Then Exit Sub

            Dim myNewRow As DataRow = myDataSet.Tables(0).NewRow

            myNewRow("idclient_branch") = System.DBNull.Value
            myNewRow("client_branch") = System.DBNull.Value

            myDataSet.Tables(0).Rows.Add(myNewRow)

            ' Rows.Add appends the blank row at the end, so MoveLast selects it for editing.
            myBindingSource.MoveLast()

            DataGridView.Focus()

            ' Disabling the navigator keeps the user on the new row until it is saved or
            ' cancelled.
            BindingNavigator.Enabled = False
            btnClose.Text = "Cancel"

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

    Private Sub CheckforChanges()
        Try

            ' The flag starts False, so closing proceeds when there are no changes or the user
            ' declines to save.
            mySaveOnCloseFailed = False
            Me.Validate()
            myBindingSource.EndEdit()

            If myDataSet.HasChanges Then
                If MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    ' The flag is True only while Update runs. If Update throws, the reset below
                    ' is skipped, and FormClosing cancels the close.
                    mySaveOnCloseFailed = True
                    myAdapter.Update(myDataSet.Tables(0))
                    mySaveOnCloseFailed = False

                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End If
            End If

        Catch ex As Exception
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
