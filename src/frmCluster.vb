' Maintains the cluster rows of one group area in an editable grid backed by MySQL. The caller
' sets idgroup_area_pass before showing the form. On Shown the adapter is built and FillData loads
' the rows whose cluster starts with the search text, and every change to the search text reloads
' them. New rows are added only after pending edits are saved, and while one is open the navigator
' is disabled and Close reads Cancel. Save, delete and close all push the shared DataSet's pending
' changes through the one adapter, and a failed save on close keeps the form open.
#Region "Imports"
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
#End Region

Public Class frmCluster

#Region "Declarations"
    Private myAdapter As New MySqlDataAdapter
    ''' <summary>
    ''' Holds a single table, read everywhere as Tables(0), which FillData drops and refills on each
    ''' reload.
    ''' </summary>
    Private myDataSet As New DataSet
    Private myBindingSource As New BindingSource
    ''' <summary>
    ''' Set only through idgroup_area_pass; used both as the select filter and as the idgroup_area
    ''' of every new row, so it must be set before the form is shown.
    ''' </summary>
    Private idgroup_area As String
    ''' <summary>
    ''' Written by CheckforChanges and read by FormClosing to cancel the close after a failed save.
    ''' </summary>
    Private bCloseSaveFailed As Boolean
#End Region

#Region "Functions/Routines"
#End Region

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' The Cancel caption is set by AddNewRecord while a new row is open; Save or Cancel turns
        ' it back to Close.
        If btnClose.Text = "Cancel" Then
            BindingNavigator.Enabled = True
            btnClose.Text = "Close"
            ' Resetting DialogResult keeps a modal form from closing on this click.
            Me.DialogResult = Windows.Forms.DialogResult.None
            ' Every row whose idcluster is still DBNull has never been saved, so all of them are
            ' dropped; Find runs again after each removal because indexes shift, and the loop ends
            ' when it returns -1.
            Dim idx As Integer = myBindingSource.Find("idcluster", DBNull.Value)
            Do Until idx < 0
                myBindingSource.RemoveAt(idx)
                idx = myBindingSource.Find("idcluster", DBNull.Value)
            Loop
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' The Object value is stored in a String field; Shown reads it, so it must be set first.
    ''' </summary>
    Public WriteOnly Property idgroup_area_pass() As Object
        Set(ByVal value As Object)
            idgroup_area = value
        End Set
    End Property

    Public Sub New()
        InitializeComponent()
        ModuleDatagridview2.Set_DataGridview_Properties5(DataGridView)
        With DataGridView
            ' Columns are bound by DataPropertyName and named like the table columns, because
            ' SaveDataTable addresses Cells("idcluster") by name; only cluster is visible, and it
            ' takes at most 20 characters.
            .Columns.Add(New DataGridViewTextBoxColumn() With {.DataPropertyName = "idcluster", .HeaderText = "idcluster", .Name = "idcluster", .Visible = False})
            .Columns.Add(New DataGridViewTextBoxColumn() With {.DataPropertyName = "idgroup_area", .HeaderText = "idgroup_area", .Name = "idgroup_area", .Visible = False})
            .Columns.Add(New DataGridViewTextBoxColumn() With {.DataPropertyName = "cluster", .HeaderText = "Description", .Name = "cluster", .Width = 100, .MaxInputLength = 20, .SortMode = DataGridViewColumnSortMode.NotSortable, .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill})
            .Columns.Add(New DataGridViewTextBoxColumn() With {.DataPropertyName = "date_entered", .HeaderText = "date_entered", .Name = "date_entered", .Visible = False})
            .Columns.Add(New DataGridViewTextBoxColumn() With {.DataPropertyName = "closed", .HeaderText = "closed", .Name = "closed", .Visible = False})
            .Columns.Add(New DataGridViewTextBoxColumn() With {.DataPropertyName = "date_closed", .HeaderText = "date_closed", .Name = "date_closed", .Visible = False})
            .Columns.Add(New DataGridViewTextBoxColumn() With {.DataPropertyName = "idusers", .HeaderText = "idusers", .Name = "idusers", .Visible = False})
        End With
    End Sub

    Private Sub frmSelectLoanRelease_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Clearing the box raises TextChanged, so every activation reloads the list through
        ' FillData.
        TextBoxSearch.Text = ""
        TextBoxSearch.Focus()
    End Sub

    Private Sub frmClientType_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Answering No discards the changes and lets the form close.
        CheckforChanges()
        If bCloseSaveFailed Then e.Cancel = True
    End Sub

    Private Sub frmSelectBank_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Down AndAlso e.Modifiers = Keys.Control Then
            ' Ctrl+Down and the add button share AddNewRecord, and Ctrl+S clicks Save, so
            ' shortcuts get the same checks and messages as the buttons.
            AddNewRecord()
        End If
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            ButtonSave.PerformClick()
        End If
        If e.KeyCode = Keys.Divide Then 'numpad division operator
            TextBoxSearch.Focus()
        End If
    End Sub

    Private Sub frmSelectBank_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub frmSelectLoanRelease_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            ' Lets the form finish painting before the adapter is built and the query runs.
            Application.DoEvents()
            myAdapter = CreateAdapterCommands_Cluster()

            FillData()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FillData()
        Try
            ' Unsaved changes are offered for saving first. If that save fails, they and the list
            ' are kept.
            myBindingSource.EndEdit()
            If myDataSet.HasChanges Then
                If MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    If Not SaveDataTable() Then Exit Sub
                End If
            End If
            ' Dropping the old table lets Fill build a fresh "cluster" table, which is then
            ' rebound to the grid and navigator.
            myDataSet.Tables.Clear()
            myAdapter.SelectCommand.Parameters("@idgroup_area").Value = idgroup_area
            ' Appends the SQL wildcard, so search text "AB" is sent as "AB%" and an empty box as
            ' "%".
            myAdapter.SelectCommand.Parameters("@cluster").Value = TextBoxSearch.Text & "%"
            myAdapter.Fill(myDataSet, "cluster")
            myBindingSource.DataSource = myDataSet.Tables(0)
            DataGridView.DataSource = myBindingSource
            BindingNavigator.BindingSource = myBindingSource
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub TextBoxSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxSearch.TextChanged
        FillData()
    End Sub

    Private Sub DataGridView_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView.CellEndEdit
        With DataGridView
            ' Text is trimmed and a blank or all-space entry is stored as DBNull, so it counts as
            ' empty; for example "  ab " is stored as "AB" once the upper-casing editor has run.
            Dim sValue As String = Trim(Convert.ToString(.CurrentRow.Cells(e.ColumnIndex).Value))
            If sValue = "" Then
                .CurrentRow.Cells(e.ColumnIndex).Value = DBNull.Value
            Else
                .CurrentRow.Cells(e.ColumnIndex).Value = sValue
            End If
        End With
    End Sub

    Private Sub DataGridView_EditingControlShowing(sender As Object, e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridView.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            ' Applies to every text editing control, so whatever the user types is stored in
            ' capitals.
            CType(e.Control, TextBox).CharacterCasing = CharacterCasing.Upper
        End If
    End Sub

    Private Sub ToolStripButtonAddLoanCharges_Type_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonAddLoanCharges_Type.Click
        AddNewRecord()
    End Sub

    ''' <summary>
    ''' Returns True after a successful update, or when there is nothing to send (an empty grid or
    ''' no changes), and False only when an exception was caught and reported here.
    ''' </summary>
    Private Function SaveDataTable() As Boolean
        Dim ret As Boolean = False
        Try
            Cursor = Cursors.WaitCursor
            Application.DoEvents()

            If DataGridView.Rows.Count > 0 Then
                Validate()
                myBindingSource.EndEdit()

                If myDataSet.HasChanges Then
                    myAdapter.Update(myDataSet.Tables(0))   '' CHANGES --> DATABASE  

                    ' After Update the new row's idcluster is still DBNull here, so the ID from
                    ' GetLastID is written into its cell; only the first such row gets one, and
                    ' AddNewRecord saves before each add, so rows it creates are saved one at a
                    ' time.
                    Dim idx As Integer = myBindingSource.Find("idcluster", DBNull.Value)
                    If idx >= 0 Then
                        'Get the last auto-increment ID inserted in a specific column
                        Dim id_Increment As String = GetLastID()
                        DataGridView.Rows(idx).Cells("idcluster").Value = id_Increment

                    End If
                End If
            End If
            ret = True
        Catch ex As Exception
            ' Errors are sorted by matching text in the exception message.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
                ' On a duplicate the unsaved row is dropped, so the user re-enters it rather than
                ' retrying the same value.
                Dim idx As Integer = myBindingSource.Find("idcluster", DBNull.Value)
                If idx >= 0 Then
                    myBindingSource.RemoveAt(idx)
                End If
            Else
                MsgBox(ex.Message)
            End If
        Finally
            Cursor = Cursors.Default
        End Try
        Return ret
    End Function

    Private Sub ButtonSave_Click(sender As Object, e As EventArgs) Handles ButtonSave.Click
        Dim bSaved As Boolean = False
        Try
            bSaved = SaveDataTable()
            If Not bSaved Then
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
            ' The Cancel state is left only after a successful save, so a failed save keeps the
            ' new row open for correction.
            If bSaved Then
                BindingNavigator.Enabled = True
                btnClose.Text = "Close"
            End If
        End Try
    End Sub

    Private Sub ToolStripButtonTranDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonTranDelete.Click

        Try

            ' When gbAdminStatus is False the click does nothing and shows no message.
            If gbAdminStatus = False Then
                Exit Sub
            End If

            If myDataSet.Tables(0).Rows.Count <= 0 Then Exit Sub

            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Text) = MsgBoxResult.Yes Then
                Application.DoEvents()

                ' RemoveCurrent deletes the current row in the table, which the update that
                ' follows sends to the database.
                myBindingSource.RemoveCurrent()
                myBindingSource.EndEdit()

                ' This sends the delete at once, along with any other pending edits in the table.
                ' If it fails, the deleted row is put back.
                UpdatePuttingBackFailedDeletes(myAdapter, myDataSet.Tables(0))   '' CHANGES --> DATABASE  

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub AddNewRecord()
        Try
            ' Pending edits are saved first, and if that fails no row is added, so new rows never
            ' pile up unsaved.
            If Not SaveDataTable() Then Exit Sub

            Dim drowDatarow As DataRow = myDataSet.Tables(0).NewRow
            ' idcluster stays DBNull until saved; Cancel and SaveDataTable both find unsaved rows
            ' by this value.
            drowDatarow("idcluster") = DBNull.Value
            drowDatarow("idgroup_area") = idgroup_area
            drowDatarow("cluster") = DBNull.Value
            ' The entry date comes from GetServerDate, and the row is stamped with gsUserID and
            ' closed = False.
            drowDatarow("date_entered") = GetServerDate()
            drowDatarow("closed") = False
            drowDatarow("date_closed") = DBNull.Value
            drowDatarow("idusers") = gsUserID
            myDataSet.Tables(0).Rows.Add(drowDatarow)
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

    ''' <summary>
    ''' Unlike SaveDataTable it calls Update directly, so no new ID is written back into the grid;
    ''' any exception sets bCloseSaveFailed.
    ''' </summary>
    Private Sub CheckforChanges()
        ' Cleared first so a failure on an earlier close attempt does not block a later one.
        bCloseSaveFailed = False
        Try
            Validate()
            myBindingSource.EndEdit()
            If myDataSet.HasChanges Then
                If MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    myAdapter.Update(myDataSet.Tables(0)) '' CHANGES --> DATABASE  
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
