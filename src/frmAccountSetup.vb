' A form that loads a project's general-ledger accounts from MySQL into an editable grid, with
' search, save, add and remove. The adapter is built when the form is shown, and FillData reloads
' the data set for the current ProjectID after each add or remove. Saves push the data set's
' changes back through that same adapter. Users who are neither admin nor hold the add right get a
' read-only grid, and their save, add and remove clicks return early. Closing first offers to save
' pending edits.
Imports MySql.Data.MySqlClient
Imports System.ComponentModel
Public Class frmAccountSetup
    Dim myAdapter As New MySqlDataAdapter
    Dim myDataSet As New DataSet
    Dim myBindingSource As New BindingSource
    ''' <summary>
    ''' Set False before the reloads in UpdateGL and the remove handler, and back to True after
    ''' them.
    ''' </summary>
    Dim loaded As Boolean = False
    Dim AddRight As Boolean = False
    Dim fSelectGL_All As New frmSelectGL_All_Credit
    ''' <summary>
    ''' Written by CheckforChanges and read by the FormClosing handler to decide whether closing
    ''' goes ahead.
    ''' </summary>
    Dim SaveFailed As Boolean = False
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ModuleDatagridview2.Set_DataGridview_Properties5(DataGridViewAccount)
    End Sub
    Private Sub BasicForm_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        CheckforChanges()
        ' CheckforChanges resets SaveFailed to False at its start, so a failed attempt does not
        ' block a later close once the data is fixed or discarded.
        e.Cancel = SaveFailed
    End Sub
    Private Sub frmLoanSetup_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
            Case Keys.Divide
                TextBoxSearch.Focus()
        End Select
        ' Modifiers must equal Control exactly, so Ctrl+Shift+S does not match. The click goes
        ' through ButtonSave_Click, which includes its permission check.
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            ButtonSave.PerformClick()

        End If

    End Sub
    Private Sub BasicForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The right is read once, at load. Admins skip the check entirely.
        AddRight = GetAddRight(gsUserID, "FILE-CHART OF ACCOUNTS")
        If gbAdminStatus = False Then
            If AddRight = False Then
                Me.DataGridViewAccount.ReadOnly = True
            End If

        End If

    End Sub
    Private Sub BasicForm_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            Application.DoEvents()

            'fill data into table
            myAdapter = CreateAdapterCommands_AccountSetup()

            FillData()

        Catch myerror As Exception
            MsgBox(myerror.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Clearing the tables discards any pending edits and keeps Fill from merging into old rows.
    ''' Setting the parameter on every call makes each reload follow the current ProjectID.
    ''' </summary>
    Private Sub FillData()
        Try
            myDataSet.Tables.Clear()
            myAdapter.SelectCommand.Parameters("@idproject").Value = ProjectID
            myAdapter.Fill(myDataSet, "table")
            myBindingSource.DataSource = myDataSet.Tables(0)
            Me.DataGridViewAccount.DataSource = myBindingSource
            Me.BindingNavigator1.BindingSource = myBindingSource
        Catch myerror As Exception
            MsgBox(myerror.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Closing is cancelled only when the save fails, so the edits are kept. If the user answers
    ''' No, the edits are lost.
    ''' </summary>
    Private Sub CheckforChanges()
        SaveFailed = False
        Try
            ' Validate and EndEdit commit the cell and row being edited into the DataTable, so
            ' HasChanges can see them.
            Me.Validate()
            Me.myBindingSource.EndEdit()
            If myDataSet.HasChanges Then
                Dim response = MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Me.Text)
                If response = MsgBoxResult.Yes Then
                    myAdapter.Update(myDataSet.Tables(0))
                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End If
            End If
        Catch myerror As Exception
            SaveFailed = True
            ' The server message is matched with Like wildcards, and the first pattern that
            ' matches wins. Any other error shows its raw text.
            If myerror.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf myerror.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(myerror.Message)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Returns True when there are no grid rows or no changes, as well as after a real update. It
    ''' returns False only when an exception was caught and already shown. The Finally block
    ''' restores the cursor either way.
    ''' </summary>
    Private Function SaveDataTable() As Boolean
        SaveDataTable = False
        Try
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            If DataGridViewAccount.Rows.Count > 0 Then

                Me.Validate()
                Me.myBindingSource.EndEdit()
                If myDataSet.HasChanges Then
                    myAdapter.Update(myDataSet.Tables(0))
                End If


            End If
            SaveDataTable = True

        Catch myerror As Exception
            If myerror.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf myerror.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf myerror.Message Like "*Out of range*" Then
                MsgBox("Out of range. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(myerror.Message)
            End If
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Function
    Private Sub ButtonSave_Click(sender As Object, e As EventArgs) Handles ButtonSave.Click
        Try
            If Not gbAdminStatus Then
                If Not AddRight Then
                    Exit Sub
                End If
            End If
            If DataGridViewAccount.Rows.Count > 0 Then
                If SaveDataTable() Then
                    ' The success message also appears when nothing changed, because SaveDataTable
                    ' returns True in that case.
                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End If
            End If

        Catch myerror As Exception
            MsgBox(myerror.Message)
        Finally
            Me.DataGridViewAccount.Focus()
        End Try
    End Sub
    Private Sub TextBoxSearch_TextChanged(sender As Object, e As EventArgs) Handles TextBoxSearch.TextChanged
        Dim myFilter As String = Trim(TextBoxSearch.Text)
        ' Quotes are doubled for the filter's string literal, and EscapeLikeValue is then applied
        ' to the value. The trailing % makes each column a prefix match; for example, typing 10
        ' keeps a gl4_code of 1001.
        myFilter = myFilter.Replace("'", "''")
        myFilter = EscapeLikeValue(myFilter)
        myBindingSource.Filter = "short_name LIKE '" & myFilter & "%' OR gl4_name LIKE '" & myFilter & "%' OR gl4_code LIKE '" & myFilter & "%'"
    End Sub
    ''' <summary>
    ''' Flags the chosen gl4 row as subsidiary and account by running direct SQL on the shared
    ''' myConn, not through the adapter. The following FillData clears the data set, so any unsaved
    ''' grid edits are lost. The dialog is a field, so the same instance is reused on every call.
    ''' </summary>
    Private Sub UpdateGL()
        Dim commandUpdate As New MySqlCommand
        Try
            If Not gbAdminStatus Then
                If Not AddRight Then
                    Exit Sub
                End If
            End If
            If fSelectGL_All.ShowDialog = DialogResult.OK Then
                commandUpdate.Connection = myConn
                commandUpdate.CommandText = "UPDATE gl4 SET subsidiary='1', account='1' WHERE idgl4=@idgl4"
                commandUpdate.Parameters.AddWithValue("@idgl4", fSelectGL_All.Idgl4_return)
                commandUpdate.ExecuteNonQuery()
                loaded = False
                FillData()
                loaded = True
            End If

        Catch myerror As Exception
            MsgBox(myerror.Message)
        Finally
            commandUpdate.Dispose()
        End Try
    End Sub
    Private Sub ToolStripButtonAddAccount_Click(sender As Object, e As EventArgs) Handles ToolStripButtonAddAccount.Click
        UpdateGL()
    End Sub
    Private Sub ToolStripButtonRemoveAccount_Click(sender As Object, e As EventArgs) Handles ToolStripButtonRemoveAccount.Click
        Try
            If Not gbAdminStatus Then
                If Not AddRight Then
                    Exit Sub
                End If
            End If
            ' The No button is the default (DefaultButton2), so pressing Enter does not remove the
            ' account.
            If MsgBox("Are you sure to remove this account?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                With DataGridViewAccount

                    If .Rows.Count > 0 Then
                        ' The account is not deleted: its two flags are cleared, reversing the '1'
                        ' values UpdateGL sets. Updating the whole table also saves any other
                        ' pending grid edits before the reload.
                        .CurrentRow.Cells("subsidiary").Value = False
                        .CurrentRow.Cells("account").Value = False
                        Me.Validate()
                        Me.myBindingSource.EndEdit()
                        myAdapter.Update(myDataSet.Tables(0))
                        loaded = False
                        FillData()
                        loaded = True
                    End If
                End With
            End If
        Catch myerror As Exception
            MsgBox(myerror.Message)
        End Try

    End Sub

    Private Sub DataGridViewAccount_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewAccount.CellDoubleClick
    End Sub
End Class
