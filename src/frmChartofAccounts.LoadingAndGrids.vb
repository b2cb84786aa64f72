' Maintains a four-level chart of accounts: a combo box picks a first-level account, and three
' grids show the second, third and fourth levels, each filtered by the row selected in the level
' above. Each level has its own MySQL adapter, DataSet and BindingSource, and filling a level
' first clears and then refills every level below it. The shared loaded flag is cleared while a
' level is being rebound, so the selection events that rebinding raises do not start nested
' refills. The adapters get their commands only in Shown, so no fill can run before then. Cell
' edits and the Save button push changes to the database through SaveDataTable.
Imports MySql.Data.MySqlClient
Imports System.IO
Imports System.Data.OleDb
Partial Public Class frmChartofAccounts
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The grid setup runs after InitializeComponent because the grid controls exist only once that
    ''' call has created them.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Set_DataGridview_Properties5(DataGridViewGL2)
        Set_DataGridview_Properties5(DataGridViewGL3)
        Set_DataGridview_Properties5(DataGridViewGL4)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub BasicForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F1 Then
            F1Help()
        End If

        ' Tab cycles focus GL2 → GL3 → GL4 → first-level combo → GL2. SuppressKeyPress is set for
        ' every Tab, so the form's own tab order never runs, even when none of these four controls
        ' has focus.
        If e.KeyCode = Keys.Tab Then
            If DataGridViewGL2.Focused = True Then
                DataGridViewGL3.Focus()
            ElseIf DataGridViewGL3.Focused = True Then
                DataGridViewGL4.Focus()
            ElseIf DataGridViewGL4.Focused = True Then
                ComboBoxFirstLevel.Focus()
            ElseIf ComboBoxFirstLevel.Focused = True Then
                DataGridViewGL2.Focus()
            End If
            e.SuppressKeyPress = True
        End If


        ' Keys.Divide is the slash key on the numeric keypad. It jumps straight to the search box.
        If e.KeyCode = Keys.Divide Then
            ToolStripTextBoxSearch.Focus()
        End If


        ' Modifiers must equal Control exactly, so Ctrl+S saves but Ctrl+Shift+S does not.
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            ButtonSave.PerformClick()
        End If

        If e.KeyCode = Keys.Down AndAlso e.Modifiers = Keys.Control Then

        End If


        If e.KeyCode = Keys.F8 Then
            ButtonList.PerformClick()
        End If

    End Sub

    ''' <summary>
    ''' Read once at Load. The add and save paths allow the action when either this flag or
    ''' gbAdminStatus is True.
    ''' </summary>
    Private AddRight As Boolean = False

    Private Sub BasicForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddRight = GetAddRight(gsUserID, "FILE-CHART OF ACCOUNTS")
    End Sub


    ''' <summary>
    ''' The order matters here. The adapters are created first, because every fill sets parameters
    ''' on its SelectCommand. GL1 is filled while loaded is still False, so the SelectedIndexChanged
    ''' events raised by binding the combo are ignored. Then loaded is set and GL2 is filled once,
    ''' explicitly, for the combo's initial selection.
    ''' </summary>
    Private Sub BasicForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Try
            Application.DoEvents()

            myAdapterGL1 = CreateAdapterCommands_GL1()

            myAdapterGL2 = CreateAdapterCommands_GL2()
            myAdapterGL3 = CreateAdapterCommands_GL3()
            myAdapterGL4 = CreateAdapterCommands_GL4()
            myAdapterGL4All = CreateAdapterCommands_GL4All()

            FillDataGL1()
            loaded = True
            FillDataGL2()

            DataGridViewGL4.Focus()
            DataGridViewGL3.Focus()
            DataGridViewGL2.Focus()

            ' Of these Focus calls, the last one wins, so the form opens with the first-level
            ' combo focused.
            ComboBoxFirstLevel.Focus()
            ComboBoxFirstLevel.Focus()

        Catch ex As Exception

            MsgBox(ex.Message)
            Exit Sub
        End Try


    End Sub


    Private Sub FillDataGL1()
        Try
            ' Clearing first keeps a repeated fill from merging into the previous table, which
            ' keeps Tables(0) the only table.
            myDataSetGL1.Tables.Clear()
            myAdapterGL1.Fill(myDataSetGL1, "table")
            myBindingSourceGL1.DataSource = myDataSetGL1.Tables(0)
            ComboBoxFirstLevel.DataSource = myBindingSourceGL1
            ' With ValueMember set to idgl1, SelectedValue returns the selected account's idgl1,
            ' which FillDataGL2 passes as @idgl1.
            ComboBoxFirstLevel.DisplayMember = "gl1_name"   'this will be displayed
            ComboBoxFirstLevel.ValueMember = "idgl1"        'this will be stored
        Catch ex As Exception

            MsgBox(ex.Message)
            Exit Sub
        End Try

    End Sub
    Dim myAdapterGL1 As New MySqlDataAdapter
    Dim myDataSetGL1 As New DataSet
    Dim myBindingSourceGL1 As New BindingSource

    ''' <summary>
    ''' loaded is cleared for the whole refill, so the grid's SelectionChanged events raised by
    ''' rebinding do nothing. The lower levels are then reloaded explicitly. The Finally block sets
    ''' loaded back to True even when the fill fails. FillDataGL3 also resets loaded in its own
    ''' Finally and ends with its own GL4 fill.
    ''' </summary>
    Private Sub FillDataGL2()
        Try
            loaded = False

            myDataSetGL2.Tables.Clear()
            ' When the combo has no rows, SelectedValue is Nothing.
            myAdapterGL2.SelectCommand.Parameters("@idgl1").Value = ComboBoxFirstLevel.SelectedValue
            myAdapterGL2.Fill(myDataSetGL2, "gl2")

            myBindingSourceGL2.DataSource = myDataSetGL2.Tables(0)

            Me.DataGridViewGL2.DataSource = myBindingSourceGL2


            BindingNavigatorGL2.BindingSource = myBindingSourceGL2

            ClearGL3()
            ClearGL4()
            FillDataGL3()
            FillDataGL4()

        Catch ex As Exception

            MsgBox(ex.Message)
            Exit Sub
        Finally
            loaded = True

        End Try

    End Sub
    Dim myAdapterGL2 As New MySqlDataAdapter
    Dim myDataSetGL2 As New DataSet
    Dim myBindingSourceGL2 As New BindingSource

    ''' <summary>
    ''' With no second-level rows, this exits early and leaves GL3 as the preceding ClearGL3 left
    ''' it. The parent key comes from the current GL2 row's idgl2 cell.
    ''' </summary>
    Private Sub FillDataGL3()
        Try
            If DataGridViewGL2.Rows.Count <= 0 Then Exit Sub

            loaded = False

            myDataSetGL3.Tables.Clear()
            myAdapterGL3.SelectCommand.Parameters("@idgl2").Value = DataGridViewGL2.CurrentRow.Cells("idgl2").Value
            myAdapterGL3.Fill(myDataSetGL3, "gl3")

            myBindingSourceGL3.DataSource = myDataSetGL3.Tables(0)

            DataGridViewGL3.DataSource = myBindingSourceGL3
            BindingNavigatorGL3.BindingSource = myBindingSourceGL3


            ClearGL4()
            FillDataGL4()

        Catch ex As Exception

            MsgBox(ex.Message)
            Exit Sub
        Finally
            loaded = True

        End Try
    End Sub


    Dim myAdapterGL3 As New MySqlDataAdapter
    Dim myDataSetGL3 As New DataSet
    Dim myBindingSourceGL3 As New BindingSource


    ''' <summary>
    ''' Rows are filtered by both the current third-level id and ProjectID. This method leaves
    ''' loaded alone, since there is no lower level for it to cascade into.
    ''' </summary>
    Private Sub FillDataGL4()
        Try
            If DataGridViewGL3.Rows.Count <= 0 Then Exit Sub

            myDataSetGL4.Tables.Clear()
            myAdapterGL4.SelectCommand.Parameters("@idgl3").Value = DataGridViewGL3.CurrentRow.Cells("idgl3").Value
            myAdapterGL4.SelectCommand.Parameters("@idproject").Value = ProjectID
            myAdapterGL4.Fill(myDataSetGL4, "gl4")

            myBindingSourceGL4.DataSource = myDataSetGL4.Tables(0)

            DataGridViewGL4.DataSource = myBindingSourceGL4
            BindingNavigatorGL4.BindingSource = myBindingSourceGL4

        Catch ex As Exception

            MsgBox(ex.Message)
            Exit Sub
        End Try
    End Sub


    Dim myAdapterGL4 As New MySqlDataAdapter
    Dim myDataSetGL4 As New DataSet
    Dim myBindingSourceGL4 As New BindingSource

    ''' <summary>
    ''' Loads every fourth-level row for ProjectID, with no third-level filter. It rebinds the GL4
    ''' grid and navigator to a separate binding source, so edits made in that view land in
    ''' myDataSetGL4All. The next FillDataGL4 or ClearGL4 binds back to myBindingSourceGL4.
    ''' </summary>
    Private Sub FillDataGL4All()
        Try
            myDataSetGL4All.Tables.Clear()
            myAdapterGL4All.SelectCommand.Parameters("@idproject").Value = ProjectID
            myAdapterGL4All.Fill(myDataSetGL4All, "gl4")

            myBindingSourceGL4All.DataSource = myDataSetGL4All.Tables(0)

            DataGridViewGL4.DataSource = myBindingSourceGL4All
            BindingNavigatorGL4.BindingSource = myBindingSourceGL4All

        Catch ex As Exception

            MsgBox(ex.Message)
            Exit Sub
        End Try
    End Sub


    Dim myAdapterGL4All As New MySqlDataAdapter
    Dim myDataSetGL4All As New DataSet
    Dim myBindingSourceGL4All As New BindingSource

    ''' <summary>
    ''' Only admins may delete, and the prompt defaults to No. RemoveCurrent marks the row deleted
    ''' in the DataSet. Update then sends that deletion through the adapter's delete command.
    ''' </summary>
    Private Sub ToolStripButtonDeleteGL2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If gbAdminStatus = False Then Return
            If DataGridViewGL2.Rows.Count <= 0 Then Return

            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                myBindingSourceGL2.RemoveCurrent()
                myBindingSourceGL2.EndEdit()
                myAdapterGL2.Update(myDataSetGL2.Tables(0))

                MsgBox("Delete successful.", MsgBoxStyle.Information, Me.Text)

            Else
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' False while startup or a refill is rebinding controls. The combo and grid selection handlers
    ''' check it before cascading.
    ''' </summary>
    Private loaded As Boolean = False
    Private Sub ComboBoxFirstLevel_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxFirstLevel.SelectedIndexChanged
        If loaded = False Then Exit Sub

        FillDataGL2()

    End Sub

    ''' <summary>
    ''' The trimmed text is written back into the cell before SaveDataTable runs. For example, "
    ''' CASH " is stored as "CASH". An edit that leaves the cell empty skips the save, so blanks are
    ''' not saved here. The code assumes CurrentCell is still the cell that was just edited.
    ''' </summary>
    Private Sub DataGridViewGL2_CellEndEdit(ByVal sender As System.Object, _
                                ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewGL2.CellEndEdit


        Me.DataGridViewGL2.Rows(e.RowIndex).ErrorText = String.Empty

        With Me.DataGridViewGL2
            Dim _DataGridViewCell As DataGridViewCell = .Item(e.ColumnIndex, e.RowIndex)

            If String.IsNullOrEmpty(_DataGridViewCell.EditedFormattedValue.ToString) = False Then
                .CurrentCell.Value = Trim(_DataGridViewCell.EditedFormattedValue)
                SaveDataTable()
            End If

            .Rows(e.RowIndex).ErrorText = String.Empty
        End With
    End Sub

    ''' <summary>
    ''' Only text box editors are affected: typed text becomes uppercase as it is entered. Combo and
    ''' check box cells keep their input as is.
    ''' </summary>
    Private Sub DataGridViewGL2_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridViewGL2.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            CType(e.Control, TextBox).CharacterCasing = CharacterCasing.Upper
        End If
    End Sub

    Private Sub DataGridViewGL2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridViewGL2.KeyDown

    End Sub

    ''' <summary>
    ''' Changing the second-level row empties both lower grids and then refills GL3 for the new row.
    ''' FillDataGL3 in turn refills GL4. The wait cursor covers these database round trips.
    ''' </summary>
    Private Sub DataGridView2ndLevel_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewGL2.SelectionChanged
        If loaded = False Then Exit Sub

        Cursor = Cursors.WaitCursor

        ClearGL3()
        ClearGL4()
        FillDataGL3()


        Cursor = Cursors.Default

    End Sub


    Private Sub DataGridViewGL3_CellEndEdit(ByVal sender As System.Object, _
                               ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewGL3.CellEndEdit


        Me.DataGridViewGL3.Rows(e.RowIndex).ErrorText = String.Empty

        With Me.DataGridViewGL3
            Dim _DataGridViewCell As DataGridViewCell = .Item(e.ColumnIndex, e.RowIndex)

            If String.IsNullOrEmpty(_DataGridViewCell.EditedFormattedValue.ToString) = False Then
                .CurrentCell.Value = Trim(_DataGridViewCell.EditedFormattedValue)
                SaveDataTable()
            End If

            .Rows(e.RowIndex).ErrorText = String.Empty
        End With
    End Sub

    Private Sub DataGridViewGL3_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridViewGL3.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            CType(e.Control, TextBox).CharacterCasing = CharacterCasing.Upper
        End If
    End Sub

    Private Sub DataGridViewGL3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridViewGL3.KeyDown

    End Sub

    ''' <summary>
    ''' A change of third-level row reloads only GL4, because GL4 has no dependent level.
    ''' </summary>
    Private Sub DataGridViewGL3_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewGL3.SelectionChanged
        If loaded = False Then Exit Sub
        FillDataGL4()
    End Sub

    ''' <summary>
    ''' A click on the closed1 cell toggles the item's closed state after a confirmation. Rows whose
    ''' idgl4 is DBNull are skipped. Closing stamps date_closed with the server date, and unclosing
    ''' sets it back to DBNull. Both changes stay in the DataSet until a save writes them.
    ''' </summary>
    Private Sub DataGridViewGL4_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewGL4.CellClick
        Try

            If DataGridViewGL4.Rows.Count <= 0 Then Exit Sub

            With DataGridViewGL4.CurrentRow
                If IsDBNull(.Cells("idgl4").Value) Then Exit Sub

                If .Cells("closed1").Selected = True Then
                    If Not .Cells("closed1").Value Then
                        If MsgBox("Do you want to CLOSE this item?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                            .Cells("closed1").Value = True
                            .Cells("date_closed").Value = GetServerDate()

                            MsgBox("Item was closed.", MsgBoxStyle.Information, Me.Text)
                        End If
                    Else
                        If MsgBox("Do you want to UNCLOSE this item?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                            .Cells("closed1").Value = False
                            .Cells("date_closed").Value = DBNull.Value

                            MsgBox("Item was unclosed.", MsgBoxStyle.Information, Me.Text)
                        End If
                    End If
                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Same trim-and-save flow as GL2 and GL3. Here, though, typed text is not forced to uppercase,
    ''' because this grid's EditingControlShowing handler does nothing.
    ''' </summary>
    Private Sub DataGridViewGL4_CellEndEdit(ByVal sender As System.Object, _
                           ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewGL4.CellEndEdit


        Me.DataGridViewGL4.Rows(e.RowIndex).ErrorText = String.Empty

        With Me.DataGridViewGL4
            Dim _DataGridViewCell As DataGridViewCell = .Item(e.ColumnIndex, e.RowIndex)

            If String.IsNullOrEmpty(_DataGridViewCell.EditedFormattedValue.ToString) = False Then
                .CurrentCell.Value = Trim(_DataGridViewCell.EditedFormattedValue)
                SaveDataTable()
            End If

            .Rows(e.RowIndex).ErrorText = String.Empty
        End With
    End Sub

    Private Sub DataGridViewGL4_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridViewGL4.EditingControlShowing

    End Sub

    ''' <summary>
    ''' Validate and EndEdit commit pending cell edits into the DataSets first, so that HasChanges
    ''' can see them. GL2 is updated before its child levels. Errors are mapped by message text: any
    ''' message containing "Column" or "Duplicate" gets a short explanation, and anything else is
    ''' shown as is.
    ''' </summary>
    Private Sub CheckforChanges()

        Try
            If gbAdminStatus = False Then Return

            Me.Validate()
            myBindingSourceGL2.EndEdit()
            myBindingSourceGL3.EndEdit()
            myBindingSourceGL4.EndEdit()


            If myDataSetGL2.HasChanges Or myDataSetGL3.HasChanges Or myDataSetGL4.HasChanges Then

                If MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    myAdapterGL2.Update(myDataSetGL2.Tables(0))
                    myAdapterGL3.Update(myDataSetGL3.Tables(0))
                    myAdapterGL4.Update(myDataSetGL4.Tables(0))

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

    ''' <summary>
    ''' Saving needs admin status or the add right, and it runs only when the second-level grid has
    ''' rows.
    ''' </summary>
    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        Try
            If gbAdminStatus = False And AddRight = False Then Exit Sub

            If DataGridViewGL2.Rows.Count > 0 Then
                SaveDataTable()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Refills with a DBNull parent key instead of unbinding. After Fill, Tables(0) exists with the
    ''' query's columns even when it returns no rows, so AddGL3_Item can still call NewRow on it.
    ''' There is no Try block here, so errors go to the caller's handler.
    ''' </summary>
    Private Sub ClearGL3()

        myDataSetGL3.Tables.Clear()
        myAdapterGL3.SelectCommand.Parameters("@idgl2").Value = DBNull.Value
        myAdapterGL3.Fill(myDataSetGL3, "gl3")

        myBindingSourceGL3.DataSource = myDataSetGL3.Tables(0)

        DataGridViewGL3.DataSource = myBindingSourceGL3
        BindingNavigatorGL3.BindingSource = myBindingSourceGL3

    End Sub


    ''' <summary>
    ''' Both GL4 parameters are set to DBNull, which keeps the grid bound to a table that has the
    ''' GL4 columns.
    ''' </summary>
    Private Sub ClearGL4()

        myDataSetGL4.Tables.Clear()
        myAdapterGL4.SelectCommand.Parameters("@idgl3").Value = DBNull.Value
        myAdapterGL4.SelectCommand.Parameters("@idproject").Value = DBNull.Value
        myAdapterGL4.Fill(myDataSetGL4, "gl4")

        myBindingSourceGL4.DataSource = myDataSetGL4.Tables(0)

        DataGridViewGL4.DataSource = myBindingSourceGL4
        BindingNavigatorGL4.BindingSource = myBindingSourceGL4

    End Sub


    Private fSelectGL_2ndLevel As New frmSelectGL_2ndLevel


    Private Sub ToolStripButtonAddGL3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonAddGL3.Click


    End Sub

    Private Sub ToolStripButtonDeleteGL3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonDeleteGL3.Click


    End Sub

    Private Sub DataGridViewGL4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridViewGL4.KeyDown
        Try
            e.SuppressKeyPress = False

            Select Case e.KeyCode

            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The new row is tied to the selected first-level account, has nolevel set to False, and has
    ''' an empty code and name for the user to type. Clearing loaded stops MoveLast's selection
    ''' change from triggering a GL3 refill. The lower grids are emptied because the new row has no
    ''' children yet.
    ''' </summary>
    Private Sub AddGL2_Item()


        If gbAdminStatus = False And AddRight = False Then Exit Sub

        Try
            loaded = False


            Dim newRowAgent As DataRow = myDataSetGL2.Tables(0).NewRow
            newRowAgent("idgl1") = ComboBoxFirstLevel.SelectedValue
            newRowAgent("gl2_code") = DBNull.Value
            newRowAgent("gl2_name") = DBNull.Value
            newRowAgent("nolevel") = False

            myDataSetGL2.Tables(0).Rows.Add(newRowAgent)

            myBindingSourceGL2.MoveLast()

            ClearGL3()
            ClearGL4()
            DataGridViewGL2.Focus()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            loaded = True

        End Try
    End Sub

    Private fSelectGL_3rdLevel As New frmSelectGL_3rdLevel

    ''' <summary>
    ''' Requires a current GL2 row and a bound GL3 table, which ClearGL3 or FillDataGL3 provides.
    ''' The new row takes its parent key from the current GL2 row.
    ''' </summary>
    Private Sub AddGL3_Item()


        If gbAdminStatus = False And AddRight = False Then Exit Sub
        Try
            loaded = False

            Dim newRowAgent As DataRow = myDataSetGL3.Tables(0).NewRow
            newRowAgent("idgl2") = DataGridViewGL2.CurrentRow.Cells("idgl2").Value
            newRowAgent("gl3_code") = DBNull.Value
            newRowAgent("gl3_name") = DBNull.Value
            newRowAgent("nolevel") = False
            newRowAgent("gl3_code_level") = DBNull.Value

            myDataSetGL3.Tables(0).Rows.Add(newRowAgent)

            myBindingSourceGL3.MoveLast()
            ' After MoveLast, CurrentRow is the new row. Placing the current cell on
            ' gl3_code_level lets the user start typing in that column.
            DataGridViewGL3.CurrentCell = DataGridViewGL3("gl3_code_level", DataGridViewGL3.CurrentRow.Index)

            ClearGL4()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            DataGridViewGL3.Focus()
            loaded = True

        End Try

    End Sub

End Class
