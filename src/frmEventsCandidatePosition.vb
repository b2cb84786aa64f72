' Edits the rows of one candidate-position table in a grid. The grid is bound through a
' BindingSource to a DataSet that a MySQL data adapter fills. Load makes the grid read-only unless
' the user is an admin or has the EVENTS add right, and Shown then builds the adapter and loads
' the rows. Add, save and delete all work on Tables(0) of the shared DataSet and write changes
' back through that same adapter's Update. On closing, the form offers to save pending edits and
' stays open only if that check throws.
Imports MySql.Data.MySqlClient
Imports System.Data
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports System.Drawing
Public Class frmEventsCandidatePosition
    Dim myAdapter As New MySqlDataAdapter
    Dim myDataSet As New DataSet
    Dim myBindingSource As New BindingSource
    ''' <summary>
    ''' Set once in Load from GetAddRight and combined with gbAdminStatus to gate adding and saving,
    ''' while delete checks gbAdminStatus alone.
    ''' </summary>
    Dim AddRight As Boolean = False
    ''' <summary>
    ''' CheckforChanges resets this on each call and sets it only in its Catch, and FormClosing
    ''' copies it into e.Cancel.
    ''' </summary>
    Dim SaveFailed As Boolean = False
    Dim idloan As String

    Dim printing_font_size As String

    Public ReadOnly Property Idloan_return() As Object
        Get
            Return idloan
        End Get
    End Property

    Public WriteOnly Property printing_font_size_pass() As Object
        Set(ByVal value As Object)
            printing_font_size = CStr(value)
        End Set
    End Property

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' InitializeComponent must run first, because the grid has to exist before its properties
        ' are applied.
        Set_DataGridview_Properties2(DataGridView1, 10, False, False)
    End Sub

#Region "Prompt - datagridview"

    Private Sub Prompt()
        Try
            ' Validate and EndEdit push the grid's in-progress cell edit into the DataTable, so
            ' that HasChanges also sees a cell still being typed.
            Me.Validate()
            myBindingSource.EndEdit()

            If myDataSet.HasChanges() Then
                If MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, Me.Text) = MsgBoxResult.Yes Then
                    myAdapter.Update(myDataSet.Tables(0))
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

    Private Sub BasicForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The form stays open only when the save fails, so the unsaved rows are kept.
        CheckforChanges()
        e.Cancel = SaveFailed
    End Sub

    Private Sub BasicForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Down
        End Select
        If e.KeyCode = Keys.Divide Then
            ToolStripTextBoxSearch.Focus()
        End If
        ' Modifiers must equal Control exactly, so Ctrl+Shift+Down does nothing here. Ctrl+S
        ' clicks Save so that the save button's permission check still applies.
        If e.KeyCode = Keys.Down AndAlso e.Modifiers = Keys.Control Then
            AddNewRecord()
        End If

        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            ButtonSave.PerformClick()
        End If

        If e.KeyCode = Keys.N AndAlso e.Modifiers = Keys.Control Then

        End If
    End Sub

    Private Sub BasicForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddRight = GetAddRight(gsUserID, "EVENTS")

        ' Read-only only when the user is neither admin nor has the add right, and deleting still
        ' needs admin status even if the grid is editable.
        If gbAdminStatus = False AndAlso AddRight = False Then DataGridView1.ReadOnly = True

    End Sub

    Private Sub BasicForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Try
            ' DoEvents lets the form finish painting before the database query blocks the UI
            ' thread.
            Application.DoEvents()
            ' Replaces the empty adapter created at construction, so every later Fill and Update
            ' uses this one.
            myAdapter = CreateAdapterCommands_CandidatePosition()
            FillData()
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub
#End Region

    Private Sub FillData()
        Try
            ' Clearing first means Fill builds a fresh table named "table", so Tables(0) always
            ' refers to the latest load and not to a stale copy.
            myDataSet.Tables.Clear()
            myAdapter.Fill(myDataSet, "table")
            myBindingSource.DataSource = myDataSet.Tables(0)
            DataGridView1.DataSource = myBindingSource
            BindingNavigator1.BindingSource = myBindingSource

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ToolStripButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonDelete.Click
        Try
            If gbAdminStatus = False Then
                Exit Sub
            End If
            If MsgBox("Do you want to DELETE this item?", vbDefaultButton2 + vbYesNo + vbCritical, Me.Text) = MsgBoxResult.Yes Then
                ' RemoveCurrent marks the current row as deleted and the following Update sends
                ' that deletion. With no current row it throws, and the Catch shows the message.
                myBindingSource.RemoveCurrent()
                myBindingSource.EndEdit()
                myAdapter.Update(myDataSet.Tables(0))
                MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ToolStripLabelSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripLabelSearch.TextChanged
    End Sub

#Region "CheckforChanges"
    Private Sub CheckforChanges()
        SaveFailed = False
        Try
            Me.Validate()
            myBindingSource.EndEdit()

            If myDataSet.HasChanges() Then
                If MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, Me.Text) = MsgBoxResult.Yes Then
                    myAdapter.Update(myDataSet.Tables(0))
                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End If
            End If

        Catch ex As Exception
            SaveFailed = True
            ' Messages are classified by Like wildcards in order, so a message containing both
            ' "Column" and "Duplicate" shows the empty-column text.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Returns True when the save succeeds or when there is nothing to save, and False only when an
    ''' exception is caught and shown.
    ''' </summary>
    Private Function SaveDataTable() As Boolean
        SaveDataTable = False

        Try
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            ' With zero grid rows nothing is written, and the function still returns True.
            If DataGridView1.Rows.Count > 0 Then
                Me.Validate()
                myBindingSource.EndEdit()

                If myDataSet.HasChanges() Then
                    myAdapter.Update(myDataSet.Tables(0))
                    ' After the first Update, an inserted row can still hold DBNull in its id
                    ' column. Find returns the first such row, and GetLastID's value is written
                    ' into it before a second Update. If two new rows are saved together, only the
                    ' first gets an id this way.
                    Dim index As Integer = myBindingSource.Find("idevents_candidate_position", DBNull.Value)

                    If index >= 0 Then
                        Dim iNewID As String = GetLastID()
                        DataGridView1.Rows(index).Cells("idevents_candidate_position").Value = iNewID
                        myBindingSource.EndEdit()
                        ' save again
                        myAdapter.Update(myDataSet.Tables(0))
                    End If
                End If


            End If
            SaveDataTable = True
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Function

    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        Try
            ' Users without admin status or the add right leave silently, with no message.
            If Not (gbAdminStatus Or AddRight) Then Exit Sub

            If DataGridView1.Rows.Count > 0 AndAlso SaveDataTable() = True Then
                MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DataGridView1.Focus()
        End Try
    End Sub

    Private Sub ToolStripButtonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AddNewRecord()
    End Sub

#Region "AddNewRecord"
    Private Sub AddNewRecord()
        Try
            If Not (gbAdminStatus Or AddRight) Then Exit Sub

            ' Clearing the filter keeps the new row visible, so MoveLast lands on it.
            myBindingSource.Filter = ""

            Dim newRow As DataRow
            newRow = myDataSet.Tables(0).NewRow()
            newRow("candidate_position") = DBNull.Value

            ' The row is added straight to the DataTable rather than through the BindingSource, so
            ' it already counts as a change for HasChanges and for the closing prompt.
            myDataSet.Tables(0).Rows.Add(newRow)
            myBindingSource.MoveLast()
            DataGridView1.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

    Private Sub DataGridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown
        Select Case e.KeyCode
            Case Keys.Down
                If myBindingSource.Count = myBindingSource.Position + 1 Then
                End If

            Case Keys.Delete

        End Select
    End Sub

    ''' <summary>
    ''' AddNewRecord runs its own permission check, so this button needs none.
    ''' </summary>
    Private Sub ButtonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAdd.Click
        AddNewRecord()
    End Sub
End Class
