' Edits the menu-options table from MySQL in a grid. On Shown, an adapter from
' CreateAdapterCommands_MenuOptions fills a DataSet, and one BindingSource feeds both the grid and
' the navigator. Edits are written back through that same adapter at four points: after each cell
' edit, from the Save button or Ctrl+S, and from a prompt when the form closes. The adapter,
' DataSet and BindingSource are shared by all of these paths, so FillData must run before any
' save.
Imports MySql.Data.MySqlClient

Public Class frmMenuOptions

#Region "Attributes"
    Private myAdapter As New MySqlDataAdapter
    Private myDataSet As New DataSet
    Private myBindingSource As New BindingSource
    Private loaded As Boolean = False
    Private AddRight As Boolean = False
    Private fSelectGL_All As New frmSelectGL_All
    ''' <summary>
    ''' Stays True only when the save offered at closing throws; FormClosing reads it to cancel the
    ''' close.
    ''' </summary>
    Private closeSaveFailed As Boolean = False
#End Region

#Region "Form Handling"
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub


    Public Sub New()
        InitializeComponent()

        ' Grid settings are applied in the constructor, before any data is bound in FillData.
        Call ModuleDatagridview2.Set_DataGridview_Properties5(DataGridViewAccount)
    End Sub

    Private Sub BasicForm_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Call CheckforChanges()
        If closeSaveFailed Then
            e.Cancel = True
        End If
    End Sub

    Private Sub frmLoanSetup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
        End Select

        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            Me.ButtonSave.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Users who are not admins, and who lack AddRight, get a read-only grid; ButtonSave_Click
    ''' repeats the same check.
    ''' </summary>
    Private Sub BasicForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If gbAdminStatus = False AndAlso AddRight = False Then
            Me.DataGridViewAccount.ReadOnly = True
        End If

    End Sub

    Private Sub BasicForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            ' Lets the form paint before the blocking database fill starts.
            Application.DoEvents()
            myAdapter = CreateAdapterCommands_MenuOptions()
            Call FillData()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region

#Region "Functions"

    Private Sub FillData()
        Try
            ' Clearing first means a refill rebuilds "table" at index 0, and every save path
            ' relies on Tables(0).
            myDataSet.Tables.Clear()
            myAdapter.Fill(myDataSet, "table")
            myBindingSource.DataSource = myDataSet.Tables(0)
            Me.DataGridViewAccount.DataSource = myBindingSource
            BindingNavigator1.BindingSource = myBindingSource
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CheckforChanges()
        Try

            ' Validate and EndEdit commit a cell still in edit, so HasChanges also sees the last
            ' change. Only Yes saves; when that save fails, closing is cancelled so the edits
            ' stay on the form.
            closeSaveFailed = False
            Me.Validate()
            myBindingSource.EndEdit()

            If myDataSet.HasChanges Then
                Dim result As DialogResult = MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Me.Text)
                Select Case result
                    Case MsgBoxResult.Yes
                        ' The flag is raised before Update and lowered only after it, so an
                        ' exception from Update leaves it True for FormClosing.
                        closeSaveFailed = True
                        myAdapter.Update(myDataSet.Tables(0))
                        closeSaveFailed = False
                        MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End Select
            End If

        Catch ex As Exception
            ' Like with * wildcards matches the text anywhere in the message, so any message
            ' containing "Column" gets the empty-column notice.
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
        ' Stays False if anything below throws, which suppresses the success message in
        ' ButtonSave_Click.
        SaveDataTable = False

        Try

            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            ' With no grid rows nothing is written, but the function still returns True.
            If DataGridViewAccount.Rows.Count > 0 Then
                Me.Validate()
                myBindingSource.EndEdit()

                If myDataSet.HasChanges Then
                    myAdapter.Update(myDataSet.Tables(0))
                End If
            End If

            SaveDataTable = True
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
            Me.Cursor = Cursors.Default

        End Try

    End Function


#End Region

#Region "Toolstrip"

    Private Sub ButtonSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        Try
            ' Returning silently here means Ctrl+S does nothing for users without rights.
            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If

            ' With an empty grid, no save runs and no message is shown.
            If DataGridViewAccount.Rows.Count > 0 Then
                If SaveDataTable() Then
                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Focus goes back to the grid whether the save succeeded, failed or was skipped.
            Me.DataGridViewAccount.Focus()
        End Try
    End Sub

    Private Sub DataGridViewAccount_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewAccount.CellDoubleClick

    End Sub

    Private Sub DataGridViewAccount_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewAccount.CellEndEdit
        Try
            ' Each finished cell edit is committed and sent to the database at once, so HasChanges
            ' is often already False by the time Save or the close prompt runs.
            myBindingSource.EndEdit()
            myAdapter.Update(myDataSet.Tables(0))
        Catch ex As Exception
            ' A failed write here is only reported; the row stays changed in the DataSet, so the
            ' next save or close prompt tries it again.
            MsgBox(ErrorDisplay(ex.Message), MsgBoxStyle.Information, "Error Message")
        End Try
    End Sub

#End Region

End Class
