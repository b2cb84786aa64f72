' Provides a grid editor for events precinct rows, loaded through a MySQL data adapter into a
' DataSet and bound by one BindingSource to both the grid and the navigator. Shown builds the
' adapter and then calls FillData, which loads Tables(0); every other method reads and writes that
' same table. Edits stay in the DataSet until Save, Delete or closing sends them with
' myAdapter.Update. Load decides who may change data: admins or users with the EVENTS add right
' may add and save, and only admins may delete. On closing, CheckforChanges offers to save pending
' edits and sets closeSaveFailed, which cancels the close if the save throws.
Imports MySql.Data.MySqlClient

Public Class frmEventsPrecinct

    ''' <summary>
    ''' Replaced in Shown by CreateAdapterCommands_Precinct; until then this adapter has no select
    ''' command, so FillData must run after that assignment.
    ''' </summary>
    Private myAdapter As New MySqlDataAdapter
    Private myDataSet As New DataSet
    Private myBindingSource As New BindingSource
    ''' <summary>
    ''' Set in Load from GetAddRight; for non-admins it gates adding and saving, and when false it
    ''' also makes the grid read-only.
    ''' </summary>
    Private AddRight As Boolean = False
    Private idloan As String

    Private printing_font_size As String
    ''' <summary>
    ''' Set only by CheckforChanges when its save throws; FormClosing copies it into e.Cancel.
    ''' </summary>
    Private closeSaveFailed As Boolean = False

    Public ReadOnly Property Idloan_return()
        Get
            Return idloan
        End Get
    End Property

    Public WriteOnly Property printing_font_size_pass()
        Set(ByVal value)
            printing_font_size = value
        End Set
    End Property


    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Public Sub New()
        InitializeComponent()
        Set_DataGridview_Properties2(DataGridView1, 10, False, False)
    End Sub

    ''' <summary>
    ''' Shows the same save prompt as CheckforChanges but leaves closeSaveFailed unchanged, so a
    ''' failed save here does not block closing.
    ''' </summary>
    Private Sub Prompt()
        Try
            ' Validate and EndEdit commit the cell and row still being edited into the DataSet, so
            ' that HasChanges sees them.
            Me.Validate()
            myBindingSource.EndEdit()

            If myDataSet.HasChanges() = True Then
                If MsgBox("Your changes haven't been saved yet. Do you want to save them?", vbYesNo + vbInformation, Me.Text) = vbYes Then
                    myAdapter.Update(myDataSet.Tables(0))
                    MsgBox("Save successful.", vbInformation, Me.Text)
                End If

            End If
        Catch ex As Exception
            ' The exception text is matched by wildcard: a message containing "Column" gets the
            ' empty-column notice, one containing "Duplicate" gets the duplicate notice, and
            ' anything else is shown as it is.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", vbExclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", vbExclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If
        End Try
    End Sub


    Private Sub BasicForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Errors are shown here, and the close is cancelled so changes that fail to save
        ' are kept.
        CheckforChanges()
        e.Cancel = closeSaveFailed
    End Sub

    Private Sub BasicForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Down

        End Select

        ' The keypad divide key moves focus to the search box, and Ctrl+Down appends a blank row.
        If e.KeyCode = Keys.Divide Then
            ToolStripTextBoxSearch.Focus()
        End If

        If e.KeyCode = Keys.Down AndAlso e.Modifiers = Keys.Control Then
            AddNewRecord()

        End If

        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            ButtonSave.PerformClick()
        End If

        If e.KeyCode = Keys.N AndAlso e.Modifiers = Keys.Control Then
        End If
    End Sub

    Private Sub BasicForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        AddRight = GetAddRight(gsUserID, "EVENTS")
        ' Admins keep the grid editable whatever their add right is.
        If gbAdminStatus = False Then
            If AddRight = False Then
                DataGridView1.ReadOnly = True
            End If
        End If

        Return
    End Sub

    Private Sub BasicForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown


        Try
            ' DoEvents lets the form finish painting before the data load starts.
            Application.DoEvents()
            myAdapter = CreateAdapterCommands_Precinct()

            FillData()

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), vbExclamation, Me.Text)
        End Try
    End Sub
#Region "Methods"

    Private Sub FillData()
        Try
            ' Clearing the tables first makes a reload replace the data rather than append to it,
            ' and keeps the data at Tables(0).
            myDataSet.Tables.Clear()
            myAdapter.Fill(myDataSet, "table")
            myBindingSource.DataSource = myDataSet.Tables(0)
            DataGridView1.DataSource = myBindingSource
            BindingNavigator1.BindingSource = myBindingSource
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Sub

    Private Sub ToolStripButtonDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButtonDelete.Click
        Try

            ' Non-admins leave silently, without any message.
            If gbAdminStatus = False Then Exit Sub

            If MsgBox("Do you want to DELETE this item?", vbDefaultButton2 + vbYesNo + vbCritical, Me.Text) = vbYes Then

                ' RemoveCurrent marks the current row deleted in the DataTable, and Update then
                ' sends the delete to the database.
                myBindingSource.RemoveCurrent()

                myBindingSource.EndEdit()
                myAdapter.Update(myDataSet.Tables(0))

                MsgBox("Delete successful.", vbInformation, "Delete")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region

    Private Sub ToolStripLabelSearch_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripLabelSearch.TextChanged
    End Sub


#Region "saving of data"

    Private Sub CheckforChanges()
        ' Reset on each call so that a failure from an earlier close attempt does not keep
        ' cancelling later ones.
        closeSaveFailed = False
        Try
            Me.Validate()
            myBindingSource.EndEdit()
            If myDataSet.HasChanges() = True Then
                If MsgBox("Your changes haven't been saved yet. Do you want to save them?", vbYesNo + vbInformation, Me.Text) = vbYes Then
                    myAdapter.Update(myDataSet.Tables(0))

                    MsgBox("Save successful.", vbInformation, Me.Text)
                End If

            End If
        Catch ex As Exception
            closeSaveFailed = True
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", vbExclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", vbExclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If

        End Try

    End Sub

    Private Function SaveDataTable() As Boolean
        SaveDataTable = False
        Try
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            ' With no grid rows, nothing is saved, yet the function still returns True.
            If DataGridView1.Rows.Count > 0 Then


                Me.Validate()
                myBindingSource.EndEdit()

                If myDataSet.HasChanges() = True Then
                    ' The insert command returns each new row's idevents_precinct, so new rows
                    ' come back with their key; the lookup below finds a row only if one has none.
                    myAdapter.Update(myDataSet.Tables(0))

                    ' Find returns the index of the first row whose key is DBNull, or -1 if there
                    ' is none; only that one row is patched on each save.
                    Dim index As Integer = myBindingSource.Find("idevents_precinct", DBNull.Value)
                    If index >= 0 Then
                        Dim thisId As String
                        ' The value from GetLastID is written into the key cell, and a second
                        ' Update sends it to the database.
                        thisId = GetLastID()
                        DataGridView1.Rows(index).Cells("idevents_precinct").Value = thisId
                        myBindingSource.EndEdit()
                        myAdapter.Update(myDataSet.Tables(0))
                    End If


                End If
            End If

            ' Reached only when nothing threw; on an error the message is shown and False is
            ' returned, so ButtonSave_Click shows no success message.
            SaveDataTable = True

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), vbExclamation, Me.Text)
        Finally
            Me.Cursor = Cursors.Default

        End Try

    End Function

    Private Sub ButtonSave_Click(sender As Object, e As EventArgs) Handles ButtonSave.Click
        Try

            ' Uses the non-short-circuit And, but since both operands are Booleans the result is
            ' the same as AndAlso.
            If gbAdminStatus = False And AddRight = False Then Exit Sub

            If DataGridView1.Rows.Count > 0 Then

                If SaveDataTable() = True Then
                    MsgBox("Save successful.", vbInformation, Me.Text)
                End If
            End If


        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DataGridView1.Focus()
        End Try
    End Sub

#End Region

    Private Sub ToolStripButtonAdd_Click(ByVal sender As Object, ByVal e As EventArgs)

        AddNewRecord()

    End Sub


    Private Sub AddNewRecord()
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub

            ' Clearing the filter keeps the appended row visible, so that MoveLast can land on it.
            myBindingSource.Filter = ""

            Dim tRow As DataRow

            tRow = myDataSet.Tables(0).NewRow()


            ' The precinct starts empty and the key column is left unset; SaveDataTable fills in
            ' the key after saving.
            tRow.Item("precinct") = DBNull.Value


            myDataSet.Tables(0).Rows.Add(tRow)
            ' MoveLast makes the new row current so the user can type straight into it.
            myBindingSource.MoveLast()


            DataGridView1.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub DataGridView1_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles DataGridView1.KeyDown

        Select Case e.KeyCode
            Case Keys.Down
                If myBindingSource.Count = (myBindingSource.Position() + 1) Then
                End If

        End Select
    End Sub


    Private Sub ButtonAdd_Click(sender As Object, e As EventArgs) Handles ButtonAdd.Click

        AddNewRecord()


    End Sub
End Class
