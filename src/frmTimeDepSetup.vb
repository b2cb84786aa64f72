' Keeps the timedep flag on general ledger accounts for the current project, shown in a grid
' backed by a MySQL DataSet. When the form is shown it builds its adapter, and FillData loads the
' rows into myDataSet. myBindingSource exposes that data to the grid and the navigator. Adding
' sets the flag directly in gl4 after a selection dialog and then reloads. Removing clears the
' flag in the grid row and writes it through the adapter. Unsaved edits are offered for saving
' when the form closes.
Imports MySql.Data.MySqlClient

Public Class frmTimeDepSetup
    Inherits System.Windows.Forms.Form
    Dim myAdapter As New MySqlDataAdapter
    Dim myDataSet As New DataSet
    Dim myBindingSource As New BindingSource
    Dim loaded As Boolean = False
    ''' <summary>
    ''' Set in Load from the "FILE-CHART OF ACCOUNTS" right; together with gbAdminStatus it gates
    ''' save, add and remove.
    ''' </summary>
    Dim AddRight As Boolean = False
    ''' <summary>
    ''' One dialog instance is reused for every add, and its Idgl4_return is read after ShowDialog
    ''' returns OK.
    ''' </summary>
    Dim fSelectGL_All As New frmSelectGL_Account

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Sub New()


        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        ModuleDatagridview.Set_DataGridview_Properties(DataGridViewAccount, 1, False, False)
    End Sub

    Private Sub BasicForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        CheckforChanges()
    End Sub
    Private Sub frmLoanSetup_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
        End Select

        ' Ctrl+S goes through ButtonSave, so it gets the same permission and row-count checks as a
        ' click.
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            ButtonSave.PerformClick()
        End If
    End Sub
    Private Sub BasicForm_Load(sender As Object, e As EventArgs) Handles Me.Load

        AddRight = ModULE2.GetAddRight(gsUserID, "FILE-CHART OF ACCOUNTS")
        ' Users who are neither admin nor holders of the right get a read-only grid. Save, add and
        ' remove each repeat this check.
        If gbAdminStatus = False AndAlso AddRight = False Then
            DataGridViewAccount.ReadOnly = True
        End If
    End Sub

    Private Sub BasicForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try
            ' Lets the form finish painting before the blocking adapter setup and query.
            Application.DoEvents()
            myAdapter = CreateAdapterCommands_TimeDepSetup()
            FillData()

        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
    End Sub

    Private Sub FillData()

        Try
            ' Clearing first stops Fill from merging into old rows, so Tables(0) is always the
            ' freshly loaded table.
            myDataSet.Tables.Clear()
            myAdapter.SelectCommand.Parameters("@idproject").Value = ProjectID
            myAdapter.Fill(myDataSet, "table")
            myBindingSource.DataSource = myDataSet.Tables(0)
            DataGridViewAccount.DataSource = myBindingSource
            BindingNavigator1.BindingSource = myBindingSource

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub CheckforChanges()

        Try
            ' Validate and EndEdit commit the grid's pending cell edit into the DataTable, so
            ' HasChanges can see it.
            Me.Validate()
            myBindingSource.EndEdit()
            If myDataSet.HasChanges() Then
                If MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    myAdapter.Update(myDataSet.Tables(0))
                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End If

            End If
        Catch ex As Exception
            ' Errors are classified by message text. Like with * matches a substring anywhere in
            ' the message.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If
        End Try

    End Sub
    Private Function SaveDataTable() As Boolean
        Dim isSuccessful As Boolean = False
        Try
            Cursor = Cursors.WaitCursor
            Application.DoEvents()
            ' With no rows the update is skipped, yet the method still reports success.
            If DataGridViewAccount.Rows.Count > 0 Then
                Me.Validate()
                myBindingSource.EndEdit()
                If myDataSet.HasChanges() Then
                    myAdapter.Update(myDataSet.Tables(0))
                End If
            End If
            ' Reached only if nothing threw. Any exception leaves False, so the caller shows no
            ' success message.
            isSuccessful = True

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

        Finally
            Cursor = Cursors.Default
        End Try
        Return isSuccessful
    End Function

    Private Sub ButtonSave_Click(sender As Object, e As EventArgs) Handles ButtonSave.Click


        Try
            ' With two Boolean operands, And behaves like AndAlso here.
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If DataGridViewAccount.Rows.Count > 0 Then
                If SaveDataTable() = True Then
                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DataGridViewAccount.Focus()
        End Try

    End Sub

    Private Sub UpdateGL()

        Dim myCmd1 As New MySqlCommand

        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If fSelectGL_All.ShowDialog = DialogResult.OK Then
                myCmd1.Connection = myConn

                ' The flag is written straight to gl4, bypassing the adapter, so FillData must
                ' reload for the new account to appear.
                myCmd1.CommandText = "UPDATE gl4 SET timedep='1' WHERE idgl4=@idgl4"
                myCmd1.Parameters.AddWithValue("@idgl4", fSelectGL_All.Idgl4_return)
                myCmd1.ExecuteNonQuery()
                loaded = False
                FillData()
                loaded = True

            End If

        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
            myCmd1.Dispose()
        End Try

    End Sub

    Private Sub ToolStripButtonAddAccount_Click(sender As Object, e As EventArgs) Handles ToolStripButtonAddAccount.Click
        ' Adding is offered only while the grid shows no rows.
        If DataGridViewAccount.RowCount = 0 Then
            UpdateGL()
        End If
    End Sub

    Private Sub ToolStripButtonRemoveAccount_Click(sender As Object, e As EventArgs) Handles ToolStripButtonRemoveAccount.Click
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            ' DefaultButton2 makes No the default answer, so pressing Enter does not remove.
            If MsgBox("Are you sure to remove this account?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                With DataGridViewAccount
                    If .Rows.Count > 0 Then
                        ' Clearing the flag in the bound row turns it into a modified DataRow.
                        ' Update then writes it through the adapter, and the reload refreshes the
                        ' grid from the database.
                        .CurrentRow.Cells("timedep").Value = False
                        Me.Validate()
                        myBindingSource.EndEdit()
                        myAdapter.Update(myDataSet.Tables(0))
                        loaded = False
                        FillData()
                        loaded = True
                    End If
                End With
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
