' Edits print layout settings stored per document type (font, font size, page1, page2, centerfold,
' starting line, four margins and design), showing one type's rows at a time in a grid. The combo
' box picks the type. Shown builds the adapter and calls FillData, which queries by that type, and
' later type changes run CheckforChanges before refilling. Saving, adding and deleting all push
' changes through the same adapter and DataSet, and the SaveFailed flag carries CheckforChanges'
' outcome to the closing and combo handlers. Editing needs gbAdminStatus or AddRight, while
' deleting needs gbAdminStatus alone.
Imports MySql.Data.MySqlClient

Public Class frmPrintingSetup
    ''' <summary>
    ''' Must be set before the form loads, because only BasicForm_Load reads printing_type to lock
    ''' the combo box to one type.
    ''' </summary>
    Public WriteOnly Property printing_type_pass() As Object
        Set(ByVal value As Object)
            printing_type = CStr(value)
        End Set
    End Property
    Private printing_type As String
    Private myAdapter As New MySqlDataAdapter
    Private myDataSet As New DataSet
    Private myBindingSource As New BindingSource
    Private AddRight As Boolean = False 'ADD USER RIGHT FOR No-ADMIN
    ''' <summary>
    ''' Stays False until the first FillData in Shown, so selection changes made during Load do not
    ''' prompt or refill.
    ''' </summary>
    Private Loaded_Data As Boolean = False
    ''' <summary>
    ''' Set by CheckforChanges and read by its callers; True means the save attempt threw, so
    ''' closing or switching type is halted.
    ''' </summary>
    Private SaveFailed As Boolean = False
#Region "FORM EVENTS"
    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ModuleDatagridview.Set_DataGridview_Properties(DataGridView1, 3, False, False)
        DataGridView1.RowHeadersWidth = 40
    End Sub

    ''' <summary>
    ''' The close goes ahead whatever the answer, unless the save fails.
    ''' </summary>
    Private Sub BasicForm_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        CheckforChanges()
        e.Cancel = SaveFailed
    End Sub

    Private Sub BasicForm_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Down AndAlso e.Modifiers = Keys.Control AndAlso DataGridView1.RowCount = 0 Then
            AddNewRecord()
        End If
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            ButtonSave.PerformClick()
        End If
    End Sub

    Private Sub BasicForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Neither admin nor AddRight leaves the grid view-only; the save and add paths also exit
        ' early under the same test.
        If gbAdminStatus = False AndAlso AddRight = False Then
            DataGridView1.ReadOnly = True
        End If
        ' Sorting makes item indexes follow alphabetical order, so positions are looked up by text
        ' with FindString rather than fixed.
        ComboBoxPrintingType.Sorted = True
        ' A passed type outside the five cases leaves idx at 0, so the first sorted item is
        ' selected and the combo is still locked.
        If printing_type <> "" Then
            Dim idx As Integer = 0
            Select Case printing_type
                Case "CASH COLLECTION"
                    idx = ComboBoxPrintingType.FindString("CASH COLLECTION")
                Case "CASH DISBURSEMENT"
                    idx = ComboBoxPrintingType.FindString("CASH DISBURSEMENT")
                Case "JOURNAL VOUCHER"
                    idx = ComboBoxPrintingType.FindString("JOURNAL VOUCHER")
                Case "SAVINGS WITHDRAWAL"
                    idx = ComboBoxPrintingType.FindString("SAVINGS WITHDRAWAL")
                Case "SAVINGS INTEREST"
                    idx = ComboBoxPrintingType.FindString("SAVINGS INTEREST")
            End Select
            ' Setting the index raises SelectedIndexChanged, but Loaded_Data is still False here,
            ' so no data is fetched until Shown.
            ComboBoxPrintingType.SelectedIndex = idx
            ComboBoxPrintingType.Enabled = False

            ' These column lookups by name need the columns to exist at Load, before FillData
            ' binds the table in Shown.
            With DataGridView1
                .Columns("page1").Visible = False
                .Columns("page2").Visible = False
                .Columns("centerfold").Visible = False
                .Columns("starting_line").Visible = False
                .Columns("top_margin").Visible = False
                .Columns("left_margin").Visible = False
                .Columns("bottom_margin").Visible = False
                .Columns("right_margin").Visible = False
                .Columns("design").Visible = False
            End With
        Else
            ComboBoxPrintingType.SelectedIndex = 0
        End If
    End Sub

    Private Sub BasicForm_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            ' Lets the form finish painting before the blocking database fill.
            Application.DoEvents()
            'CREATE MY BIND SOURCE
            myAdapter = CreateAdapterCommands_PrintingSetup()
            FillData()
            Loaded_Data = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#Region "CRUD"
    Private Sub FillData()
        Try
            ' Clearing first keeps the freshly filled "printerset" table at index 0, which every
            ' other method reads as Tables(0).
            myDataSet.Tables.Clear()
            ' The query is filtered by the combo's current text, so the grid holds only that
            ' document type's rows.
            myAdapter.SelectCommand.Parameters("@doc_type").Value = ComboBoxPrintingType.Text
            myAdapter.Fill(myDataSet, "printerset")
            myBindingSource.DataSource = myDataSet.Tables(0)
            DataGridView1.DataSource = myBindingSource

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CheckforChanges()
        SaveFailed = False
        Try
            ' Validate and EndEdit commit any cell still being edited into the DataSet, so
            ' HasChanges sees it.
            Validate()
            myBindingSource.EndEdit()

            If myDataSet.HasChanges() Then
                Dim response = MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, Me.Text)
                ' Answering No discards nothing and does not fail; the caller goes on to close or
                ' refill, and the edits are lost.
                If response = MsgBoxResult.Yes Then
                    myAdapter.Update(myDataSet.Tables(0))
                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End If
            End If
        Catch ex As Exception
            SaveFailed = True
            ' The adapter's exception text is matched loosely: any message containing "Column"
            ' gets the empty-column note, and any containing "Duplicate" gets the duplicate note.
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
    ''' Returns True when the grid is empty, when nothing changed, or after a successful save. It
    ''' returns False only when an exception was caught and reported, and it shows no success
    ''' message itself.
    ''' </summary>
    Private Function SaveDataTable() As Boolean
        Dim bolReturnValue As Boolean = False
        Try
            Cursor = Cursors.WaitCursor
            Application.DoEvents()

            If DataGridView1.Rows.Count > 0 Then
                Validate()
                myBindingSource.EndEdit()
                If myDataSet.HasChanges() Then
                    myAdapter.Update(myDataSet.Tables(0))
                    ' After the first Update, a row whose idprinterset is still DBNull is taken as
                    ' the one just inserted. GetLastID's value is written into that cell, and a
                    ' second EndEdit and Update push the new id through the adapter.
                    Dim newRowIndex = myBindingSource.Find("idprinterset", DBNull.Value)
                    If newRowIndex >= 0 Then
                        Dim rowUser As String = GetLastID()
                        DataGridView1.Rows(newRowIndex).Cells("idprinterset").Value = rowUser
                        myBindingSource.EndEdit()
                        myAdapter.Update(myDataSet.Tables(0))
                    End If
                End If
            End If
            bolReturnValue = True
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
        Return bolReturnValue
    End Function
#End Region

#Region "CONTROL EVENTS"
    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        Try
            ' Ctrl+S reaches here through PerformClick, so the keyboard shortcut passes the same
            ' permission check.
            If gbAdminStatus = False AndAlso AddRight = False Then Exit Sub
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
        ' Has no Handles clause, so it runs only if wired elsewhere; like ButtonAdd it adds a row
        ' only to an empty grid.
        If DataGridView1.RowCount = 0 Then
            AddNewRecord()
        End If
    End Sub
    Private Sub AddNewRecord()
        Try
            If gbAdminStatus = False AndAlso AddRight = False Then Exit Sub
            ' Pending edits are saved first; if that save throws, no row is added, so a bad row
            ' cannot be buried under a new one.
            If SaveDataTable() = False Then Exit Sub
            ' Clearing the filter keeps the new row visible so MoveLast can land on it.
            myBindingSource.Filter = ""
            Dim mRow As DataRow = myDataSet.Tables(0).NewRow
            ' idprinterset is left DBNull so SaveDataTable can find this row after its first
            ' Update and fill in the id.
            mRow("idprinterset") = DBNull.Value
            mRow("doc_type") = ComboBoxPrintingType.Text
            mRow("description") = ComboBoxPrintingType.Text
            mRow("font") = "Arial"
            mRow("font_size") = "7pt"
            mRow("page1") = 10
            mRow("page2") = 10
            mRow("centerfold") = 4
            mRow("starting_line") = 1
            mRow("top_margin") = 0.32
            mRow("left_margin") = 0.32
            mRow("bottom_margin") = 0.32
            mRow("right_margin") = 0.32
            mRow("design") = 1

            myDataSet.Tables(0).Rows.Add(mRow)
            ' The new row is appended last, so MoveLast makes it the current row. The next line
            ' then puts the cursor on its description cell.
            myBindingSource.MoveLast()
            DataGridView1.Focus()
            DataGridView1.CurrentCell = DataGridView1.Item("description", DataGridView1.CurrentRow.Index)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub ComboBoxPrintingType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxPrintingType.SelectedIndexChanged
        ' Guards against the change raised while Load sets the index, before any data or adapter
        ' is ready.
        If Loaded_Data = False Then Exit Sub
        CheckforChanges()
        ' If the save threw, the unsaved rows stay loaded instead of being replaced by the new
        ' type's rows.
        If SaveFailed Then Exit Sub
        FillData()
    End Sub
    Private Sub DataGridView1_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating
        Dim headerText As String = DataGridView1.Columns(e.ColumnIndex).Name
        If headerText.Equals("description") Then Return
        If headerText.Equals("font") Then Return
        If headerText.Equals("font_size") Then Return
        ' The three free-text columns return before this, so their row error text is not cleared
        ' by edits to them.
        DataGridView1.Rows(e.RowIndex).ErrorText = ""

        If headerText = "page1" Or headerText = "page2" Or headerText = "centerfold" Or headerText = "starting_line" Or headerText = "design" Then
            Dim Value As Integer
            ' Integer columns accept any whole number of zero or more: "4" and "0" pass, while
            ' "-1" or "4.5" cancel the edit and keep the cell in edit mode.
            If Not (Integer.TryParse(e.FormattedValue.ToString(), Value) AndAlso Value >= 0) Then
                e.Cancel = True
                DataGridView1.Rows(e.RowIndex).ErrorText = "the value must be a non-negative integer"
            End If
        End If
        If headerText = "top_margin" Or headerText = "left_margin" Or headerText = "bottom_margin" Or headerText = "right_margin" Then
            Dim Value As Decimal
            ' Margin columns need a Decimal strictly above zero: "0.32" passes, but "0" or "-0.1"
            ' cancels the edit.
            If Not (Decimal.TryParse(e.FormattedValue.ToString(), Value) AndAlso Value > 0) Then
                e.Cancel = True
                DataGridView1.Rows(e.RowIndex).ErrorText = "the value must be a non-negative decimal"
            End If
        End If
    End Sub
    Private Sub DataGridView1_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridView1.EditingControlShowing
        ' The grid reuses one editing TextBox across cells, so both key filters are removed first;
        ' otherwise handlers would pile up and fire on the wrong columns.
        If TypeOf e.Control Is TextBox Then
            With DataGridView1
                Dim TextBox As TextBox = CType(e.Control, TextBox)
                RemoveHandler TextBox.KeyPress, AddressOf TextBox_DateOnly_KeyPress
                RemoveHandler TextBox.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
                ' The selected cell of the current row decides the filter: the four margins get
                ' the decimal filter, and the five integer columns get the other one.
                If .CurrentRow.Cells("top_margin").Selected = True _
                    Or .CurrentRow.Cells("left_margin").Selected = True _
                    Or .CurrentRow.Cells("bottom_margin").Selected = True _
                    Or .CurrentRow.Cells("right_margin").Selected = True Then
                    AddHandler TextBox.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
                ElseIf .CurrentRow.Cells("page1").Selected = True _
                    Then
                    AddHandler TextBox.KeyPress, AddressOf TextBox_DateOnly_KeyPress
                ElseIf .CurrentRow.Cells("page2").Selected = True _
                    Then
                    AddHandler TextBox.KeyPress, AddressOf TextBox_DateOnly_KeyPress
                ElseIf .CurrentRow.Cells("centerfold").Selected = True _
                    Then
                    AddHandler TextBox.KeyPress, AddressOf TextBox_DateOnly_KeyPress
                ElseIf .CurrentRow.Cells("design").Selected = True _
                    Then
                    AddHandler TextBox.KeyPress, AddressOf TextBox_DateOnly_KeyPress
                ElseIf .CurrentRow.Cells("starting_line").Selected = True _
                    Then
                    AddHandler TextBox.KeyPress, AddressOf TextBox_DateOnly_KeyPress
                End If
            End With
        End If
    End Sub


    Private Sub ButtonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAdd.Click
        ' Adding works only on an empty grid, so this form keeps at most one row per document type
        ' through its add paths.
        If DataGridView1.RowCount = 0 Then
            AddNewRecord()
        End If
    End Sub

    Private Sub ButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDelete.Click
        Try
            ' Deleting checks gbAdminStatus alone, so AddRight does not grant it.
            If gbAdminStatus = False Then Exit Sub
            ' DefaultButton2 makes No the default, so pressing Enter does not delete.
            Dim response = MsgBox("Do you want to DELETE this item?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, Me.Text)
            If response = MsgBoxResult.Yes Then
                myBindingSource.RemoveCurrent()
                myBindingSource.EndEdit()
                ' The removal is sent to the database at once, along with any other pending
                ' changes in the table.
                myAdapter.Update(myDataSet.Tables(0))
                MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region


End Class
