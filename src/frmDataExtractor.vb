' Runs a query typed into TextBox1 against MySQL through myConn and shows the result in
' DataGridView1 and BindingNavigator1, both bound through one BindingSource over the first table
' of myDataSet. FillData screens the lowered text with word-boundary patterns, and only text that
' starts with select and has none of the listed words reaches CreateAdapterCommands_Data, which
' replaces myAdapter. Prompt and SaveDataTable write grid edits back with that same adapter, so
' they act on whatever FillData last loaded.
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Public Class frmDataExtractor
    Dim myAdapter As New MySqlDataAdapter
    Dim myDataSet As New DataSet
    Dim myBindingSource As New BindingSource
    Dim myAdapter_showtables As New MySqlDataAdapter
    Dim myDataSet_showtables As New DataSet
    Dim myBindingSource_showtables As New BindingSource
    Dim AddRight As Boolean = False
    Dim idclient As String = ""
    ''' <summary>
    ''' Created once with this form, so each click of ButtonShowTables opens the same dialog
    ''' instance.
    ''' </summary>
    Dim fShowTables As New frmShowTables
    Dim idloan As String
    Dim printing_font_size As String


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
    End Sub
    ''' <summary>
    ''' Validate and EndEdit commit the cell being edited first, so HasChanges also sees an edit the
    ''' user has not left yet.
    ''' </summary>
    Private Sub Prompt()
        Try
            Validate()
            myBindingSource.EndEdit()
            If myDataSet.HasChanges = True Then
                If MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    myAdapter.Update(myDataSet.Tables(0))
                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End If
            End If
        Catch ex As Exception
            ' Messages containing Column or Duplicate get short friendly text, and any other error
            ' shows its raw message.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If
        End Try
    End Sub

    Private Sub BasicForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Down
            Case Keys.Tab
        End Select


        ' Keys.Divide is the numeric keypad slash key.
        If e.KeyCode = Keys.Divide Then
            ToolStripTextBoxSearch.Focus()
        End If

        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then

        End If
        If e.KeyCode = Keys.N AndAlso e.Modifiers = Keys.Control Then

        End If

    End Sub

    ''' <summary>
    ''' Returns True only when the select branch filled the grid. Every other branch leaves it
    ''' False, and the grid stays emptied by the clearing below.
    ''' </summary>
    Private Function FillData() As Boolean
        FillData = False
        Try
            Me.Cursor = Cursors.WaitCursor

            ' Unbinding before clearing the tables stops the grid from holding a table that is
            ' being removed.
            myBindingSource.DataSource = Nothing
            myDataSet.Tables.Clear()

            Dim commandText As String = TextBox1.Text.ToLower()
            ' The \b boundaries match whole words only: "select updated_at from t" passes, since
            ' "updated" has no boundary after "update", but "select * from users" hits the users
            ' branch and loads nothing.
            If Regex.IsMatch(commandText, "\bshow\b") Then
            ElseIf Regex.IsMatch(commandText, "\bdelete\b") Then
            ElseIf Regex.IsMatch(commandText, "\binsert\b") Then
            ElseIf Regex.IsMatch(commandText, "\bupdate\b") Then
            ElseIf Regex.IsMatch(commandText, "\busers\b") Then
            ElseIf Regex.IsMatch(commandText, "\binstallation\b") Then
            ElseIf Regex.IsMatch(commandText, "\bsys_variable\b") Then
            ElseIf Not Regex.IsMatch(commandText, "^\s*select\b") Then
            Else
                myAdapter = CreateAdapterCommands_Data()
                ' The tables were cleared above, so the table named "table" is always Tables(0).
                myAdapter.Fill(myDataSet, "table")
                myBindingSource.DataSource = myDataSet.Tables(0)
                DataGridView1.DataSource = myBindingSource
                BindingNavigator1.BindingSource = myBindingSource
                FillData = True
            End If

        Catch ex As Exception
            MsgBox("Error", MsgBoxStyle.Exclamation)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Function


    Private Sub ToolStripLabelSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabelSearch.TextChanged

    End Sub

    ''' <summary>
    ''' Returns False only when an exception is raised. An empty grid or a table with no changes
    ''' still returns True.
    ''' </summary>
    Private Function SaveDataTable() As Boolean
        SaveDataTable = False
        Try
            Me.Cursor = Cursors.WaitCursor

            'cek datagrid kosong
            If DataGridView1.Rows.Count > 0 Then
                Me.Validate()
                myBindingSource.EndEdit()
                'cek ada yg berubah ga, misal primary key
                If myDataSet.HasChanges = True Then
                    myAdapter.Update(myDataSet.Tables(0))
                    ' Find returns the first row whose idproject is DBNull, or -1 if there is
                    ' none, so at most one row gets an id per save.
                    Dim foundPosition As Integer = myBindingSource.Find("idproject", DBNull.Value)
                    If foundPosition >= 0 Then
                        ' That row is given the value from GetLastID and written back in a second
                        ' Update, after the first Update has saved it.
                        Dim poId As String = GetLastID()
                        DataGridView1.Rows(foundPosition).Cells("idproject").Value = poId
                        myBindingSource.EndEdit()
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

    Private Sub DataGridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown
        Select Case e.KeyCode
            Case Keys.Down
                ' True when the current row is the last one in the binding source, for example
                ' position 4 of 5 rows.
                If myBindingSource.Count = myBindingSource.Position + 1 Then
                End If
        End Select

    End Sub

    ''' <summary>
    ''' A new adapter is built on every load from the raw text of TextBox1 and the shared myConn.
    ''' </summary>
    Private Function CreateAdapterCommands_Data() As MySqlDataAdapter
        CreateAdapterCommands_Data = New MySqlDataAdapter()
        CreateAdapterCommands_Data.SelectCommand = New MySqlCommand(Me.TextBox1.Text, myConn)
        ' Prepared on the server, which takes one statement only: nothing can follow the SELECT.
        CreateAdapterCommands_Data.SelectCommand.Prepare()
    End Function

    Private Sub ButtonShowData_Click(sender As System.Object, e As System.EventArgs) Handles ButtonShowData.Click
        If FillData() Then
            MsgBox("Data retrieval successful.", MsgBoxStyle.Information, Me.Text)
        Else
            MsgBox("Data retrieval FAILED.", MsgBoxStyle.Exclamation, Me.Text)
        End If
    End Sub

    Private Sub ButtonShowTables_Click(sender As System.Object, e As System.EventArgs) Handles ButtonShowTables.Click
        ' ShowDialog is modal, so this form waits until the table list is closed.
        fShowTables.ShowDialog()
    End Sub

End Class
