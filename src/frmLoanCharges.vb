' Maintains loan charge types and their charges as a master-detail pair of grids backed by MySQL.
' A combo box of GL accounts picks the loan type, the upper grid lists the charge types filed
' under it, and the lower grid lists the charges of the current type. Startup fills the combo box,
' builds both data adapters and then fills the grids; after that, a change to the combo selection
' or to the type grid's selection reloads the lower grid using the current type's
' idloan_charges_type, held in IDMaster. New type rows and GL picks are written to the database at
' once and given their key through GetLastID, while other edits stay in the data sets until
' SaveDocument or the close prompt sends them. Deleting and the close prompt act only when
' gbAdminStatus is set.
Imports MySql.Data.MySqlClient

Public Class frmLoanCharges

    Private myAdapterLoanCharges_Type As New MySqlDataAdapter
    Private myDataSetLoanCharges_Type As New DataSet
    Private myBindingSourceLoanCharges_Type As New BindingSource

    Private myAdapterLoanCharges As New MySqlDataAdapter
    Private myDataSetLoanCharges As New DataSet
    Private myBindingSourceLoanCharges As New BindingSource

    ''' <summary>
    ''' Holds the single "gl4" table that feeds ComboBoxLoanType; it is filled once at startup and
    ''' never cleared.
    ''' </summary>
    Private myDataSetLoanType As New DataSet

    ''' <summary>
    ''' Key of the current charge type. It is 0 when there is none, and it is both the filter for
    ''' loading charges and the foreign key stamped on new charge rows.
    ''' </summary>
    Private IDMaster As Integer

    ''' <summary>
    ''' False while tables are being filled or rebound, so that the SelectionChanged and
    ''' SelectedIndexChanged handlers skip their reloads until the grids are consistent.
    ''' </summary>
    Private loaded As Boolean = False
    ''' <summary>
    ''' Both picker dialogs live for the whole form and are reshown on every use, so their return
    ''' properties hold the last pick.
    ''' </summary>
    Dim fSelectLoanType As New frmSelectLoanType
    Dim fSelectGL As New frmSelectGL_All

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        ' Closing raises FormClosing, which offers to save pending changes first.
        Close()

    End Sub

    Private Sub frmLoanCharges_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' The prompt never cancels the close, so answering No discards unsaved edits.
        CheckforChanges() 'Check for changes

    End Sub

    Private Sub frmLoanCharges_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Only a plain Ctrl+S matches; Ctrl+Shift+S fails the Modifiers equality and is ignored.
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            SaveDocument()
            e.SuppressKeyPress = True
        End If

    End Sub

    Private Sub frmLoanCharges_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            ' Lets the form paint before the blocking database loads below.
            Application.DoEvents()
            'Fill Data

            FillData_LoanType()
            ' The combo box is filled before the adapters are built and the grids loaded, because
            ' FillData_LoanCharges_Type reads its item count and SelectedValue; the adapters must
            ' exist before RefreshData sets their parameters.
            myAdapterLoanCharges_Type = CreateAdapterCommands_LoanCharges_Type()
            myAdapterLoanCharges = CreateAdapterCommands_LoanCharges()

            RefreshData()

            ' Set only after the first full load, so the SelectionChanged events raised while
            ' binding the grids do not trigger extra charge reloads.
            loaded = True 'allow selection changed to happen
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the type grid for the selected loan type, then loads the charges of whichever type
    ''' row is current after that reload (the first row, since the table is rebuilt).
    ''' </summary>
    Private Sub RefreshData()
        Try
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            FillData_LoanCharges_Type()

            ' Reset so that an empty type list loads the charge grid with id 0 instead of keeping
            ' the previous type's charges.
            IDMaster = 0
            If myDataSetLoanCharges_Type.Tables(0).Rows.Count > 0 Then
                IDMaster = CType(myBindingSourceLoanCharges_Type.Current, DataRowView).Row("idloan_charges_type").ToString
            End If

            FillData_LoanCharges(IDMaster)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
            DataGridViewLoanCharges_Type.Focus()
        End Try
    End Sub

    Private Sub FillData_LoanCharges_Type()
        Try
            Dim sMsg As String = Nothing

            ' Dropping the old table makes Fill create a fresh "LoanCharges_Type" table, so
            ' Tables(0) always refers to the latest load.
            myDataSetLoanCharges_Type.Tables.Clear()

            If ComboBoxLoanType.Items.Count > 0 Then
                ' Rebinding the grid moves its selection, so the flag is dropped here to keep
                ' SelectionChanged from reloading charges halfway through.
                loaded = False
                myAdapterLoanCharges_Type.SelectCommand.Parameters("@idgl4").Value = ComboBoxLoanType.SelectedValue
                myAdapterLoanCharges_Type.Fill(myDataSetLoanCharges_Type, "LoanCharges_Type")

                myBindingSourceLoanCharges_Type.DataSource = myDataSetLoanCharges_Type.Tables(0)
                DataGridViewLoanCharges_Type.DataSource = myBindingSourceLoanCharges_Type
                BindingNavigatorLoanCharges_Type.BindingSource = myBindingSourceLoanCharges_Type
                loaded = True
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the charge table with the rows for the given type key and rebinds the lower grid
    ''' and its navigator to it.
    ''' </summary>
    Private Sub FillData_LoanCharges(ByVal id As Integer)
        Try
            Dim sMsg As String = Nothing

            myDataSetLoanCharges.Tables.Clear()
            myAdapterLoanCharges.SelectCommand.Parameters("@idloan_charges_type").Value = id
            myAdapterLoanCharges.Fill(myDataSetLoanCharges, "LoanCharges")

            myBindingSourceLoanCharges.DataSource = myDataSetLoanCharges.Tables(0)
            DataGridViewLoanCharges.DataSource = myBindingSourceLoanCharges
            BindingNavigatorLoanCharges.BindingSource = myBindingSourceLoanCharges

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default

        End Try
    End Sub

    ''' <summary>
    ''' Both grids are styled by the same helper and set to fill their containers before any data is
    ''' bound.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Set_DataGridview_Properties5(DataGridViewLoanCharges_Type)
        Set_DataGridview_Properties5(DataGridViewLoanCharges)

        DataGridViewLoanCharges.Dock = DockStyle.Fill
        DataGridViewLoanCharges_Type.Dock = DockStyle.Fill
    End Sub

    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click

        SaveDocument()

    End Sub

    ''' <summary>
    ''' Deletes the current charge type from the database right away, after confirmation; No is the
    ''' default button.
    ''' </summary>
    Private Sub ToolStripButtonTranDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButtonTranDelete.Click

        Try
            If gbAdminStatus = False Then
                Exit Sub
            End If

            With myDataSetLoanCharges_Type.Tables(0)
                If .Rows.Count <= 0 Then Exit Sub

                If MsgBox("Do you want to DELETE this DOCUMENT?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                    Application.DoEvents()

                    ' RemoveCurrent marks the row Deleted, and Update then issues the delete. The
                    ' charge grid is not reloaded here.
                    myBindingSourceLoanCharges_Type.RemoveCurrent()
                    myBindingSourceLoanCharges_Type.EndEdit()

                    myAdapterLoanCharges_Type.Update(myDataSetLoanCharges_Type.Tables(0))

                End If
            End With


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub ToolStripButtonAddLoanCharges_Type_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButtonAddLoanCharges_Type.Click
        AddLoanCharges_Type_Items()
    End Sub

    ''' <summary>
    ''' Adds a charge type under the selected loan type and inserts it at once. It refuses when the
    ''' last row is still an unsaved Added row, so at most one such row can exist.
    ''' </summary>
    Private Sub AddLoanCharges_Type_Items()
        Try
            If myDataSetLoanCharges_Type.Tables.Count > 0 Then
                If myDataSetLoanCharges_Type.Tables(0).Rows.Count > 0 Then
                    ' The check only looks at the last row, where new rows are always appended.
                    myBindingSourceLoanCharges_Type.MoveLast()
                    Dim row_state As Integer = myDataSetLoanCharges_Type.Tables(0).Rows(myBindingSourceLoanCharges_Type.Position).RowState
                    If row_state = DataRowState.Added Then
                        Exit Sub
                    End If
                End If
            End If

            Dim DR As DataRow = myDataSetLoanCharges_Type.Tables(0).NewRow()
            DR("idgl4") = ComboBoxLoanType.SelectedValue
            If DataGridViewLoanCharges_Type.Rows.Count > 0 Then
                ' The default name is the combo text plus the current grid row's position. For
                ' example, with "SALARY" selected and the cursor on the third row (Index 2), the
                ' name is "SALARY-3"; the addition is done before the & concatenation.
                DR("loan_charges_type") = ComboBoxLoanType.Text.ToString & "-" & DataGridViewLoanCharges_Type.CurrentRow.Index + 1
            Else
                DR("loan_charges_type") = ComboBoxLoanType.Text.ToString
            End If
            ' Defaults for a new type: yearly interest, monthly terms, rate 1, 1 term, no service
            ' charge and no add-on flags.
            DR("interest_type") = "YEAR"
            DR("terms_type") = "MONTH"
            DR("date_entered") = DBNull.Value
            DR("closed") = False
            DR("date_closed") = DBNull.Value
            DR("idusers") = gsUserID
            DR("interest_add_on") = False
            DR("service_add_on") = False
            DR("interest_rate") = 1
            DR("terms") = 1
            DR("service_rate") = 0
            DR("service_amount") = 0

            myDataSetLoanCharges_Type.Tables(0).Rows.Add(DR)


            myBindingSourceLoanCharges_Type.MoveLast()

            With myDataSetLoanCharges_Type.Tables(0).Rows(myBindingSourceLoanCharges_Type.Position)
                ' Update inserts the row immediately and accepts its changes. GetLastID's result
                ' is then stored as the row's key so that charges added under it can reference it;
                ' this assignment leaves the row Modified, so a later save sends it again as an
                ' update.
                myBindingSourceLoanCharges_Type.EndEdit()
                myAdapterLoanCharges_Type.Update(myDataSetLoanCharges_Type.Tables(0))
                .Item("idloan_charges_type") = GetLastID()
            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Appends a blank charge row to the current type without saving it. The row is written when a
    ''' GL account is picked in UpdateLoanItem or when SaveDocument runs.
    ''' </summary>
    Private Sub AddLoanCharges_Items()

        Try
            ' A type row still in the Added state has no key yet, so no charges may be attached to
            ' it.
            Dim row_state As Integer = CType(myBindingSourceLoanCharges_Type.Current, DataRowView).Row.RowState

            If row_state = DataRowState.Added Then
                Exit Sub
            End If

            If myDataSetLoanCharges.Tables(0).Rows.Count > 0 Then
                myBindingSourceLoanCharges.MoveLast()
                With myDataSetLoanCharges.Tables(0).Rows(myBindingSourceLoanCharges.Position)
                    ' A trailing Added charge row with no GL account counts as the pending blank
                    ' row, so pressing + or Down again does not stack a second one.
                    If .RowState = DataRowState.Added And IsDBNull(.Item("idgl4")) Then
                        Exit Sub
                    End If
                End With
            End If

            With CType(myBindingSourceLoanCharges_Type.Current, DataRowView).Row
                ' Read fresh from the current type row rather than trusting IDMaster, because
                ' selection changes on Added rows reset IDMaster to 0.
                IDMaster = .Item("idloan_charges_type")
            End With

            Dim DR As DataRow = myDataSetLoanCharges.Tables(0).NewRow()
            DR("idloan_charges_type") = IDMaster
            ' Defaults for a new charge: fixed amount 0 (not a percentage), credit side, counted
            ' in net proceeds. The GL account stays null until one is picked.
            DR("idgl4") = DBNull.Value
            DR("percentage") = False
            DR("percent") = 0
            DR("amount") = 0
            DR("days_divisor") = 0
            DR("date_entered") = DBNull.Value
            DR("closed") = False
            DR("date_closed") = DBNull.Value
            DR("idusers") = gsUserID
            DR("debit") = False
            DR("net_proceed") = True

            myDataSetLoanCharges.Tables(0).Rows.Add(DR)

            myBindingSourceLoanCharges.MoveLast()
            DataGridViewLoanCharges.Focus()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Blocks editing any cell of a type row that has no loan-type GL account yet.
    ''' </summary>
    Private Sub DataGridViewLoanCharges_Type_CellBeginEdit(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs) Handles DataGridViewLoanCharges_Type.CellBeginEdit
        With CType(myBindingSourceLoanCharges_Type.Current, DataRowView).Row
            If IsDBNull(.Item("idgl4")) Then
                MsgBox("No Loan Type. Fill it up first.", MsgBoxStyle.Information, Me.Text)
                e.Cancel = True
            End If
        End With
    End Sub

    Private Sub DataGridViewLoanCharges_Type_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridViewLoanCharges_Type.CellEndEdit

    End Sub

    ''' <summary>
    ''' Rejects a blank or whitespace-only charge type name while that cell is being edited;
    ''' cancelling keeps the editor open.
    ''' </summary>
    Private Sub DataGridViewLoanCharges_Type_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles DataGridViewLoanCharges_Type.CellValidating
        Try
            Dim headerText As String
            With DataGridViewLoanCharges_Type
                Dim dataGridViewCell As DataGridViewCell = .Item(e.ColumnIndex, e.RowIndex)
                If dataGridViewCell.IsInEditMode Then
                    Dim CurrentValue As String = Trim(dataGridViewCell.EditedFormattedValue)

                    headerText = .Columns(e.ColumnIndex).Name
                    If (headerText = "loan_charges_type") Then
                        If CurrentValue = "" Then
                            MsgBox("Empty field not allowed.", MsgBoxStyle.Information, Me.Text)
                            e.Cancel = True
                        End If
                    End If
                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub DataGridViewLoanCharges_Type_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DataGridViewLoanCharges_Type.Click
        Dim i As Integer
        Try
            With myDataSetLoanCharges_Type.Tables(0)
                If .Rows.Count <= 0 Then Exit Sub

                i = myDataSetLoanCharges_Type.Tables(0).Rows.Count - 1
                If i = myBindingSourceLoanCharges_Type.Position Then
                    With CType(myBindingSourceLoanCharges_Type.Current, DataRowView).Row
                        If IsDBNull(.Item("loan_charges_type")) And IsDBNull(.Item("idgl4")) Then
                            Exit Sub
                        End If
                    End With
                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Double-click acts on whichever cell of the current row is selected: the loan type cell opens
    ''' the GL picker, and the two unit cells cycle their values in place.
    ''' </summary>
    Private Sub DataGridViewLoanCharges_Type_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewLoanCharges_Type.DoubleClick
        Try
            If myDataSetLoanCharges_Type.Tables(0).Rows.Count <= 0 Then Exit Sub

            With DataGridViewLoanCharges_Type.CurrentRow
                If .Cells("loan_type").Selected Then
                    UpdateGL()
                End If

                If .Cells("interest_type").Selected Then
                    ' Any interest_type other than MONTH becomes MONTH, so the cell alternates
                    ' between the two values.
                    If .Cells("interest_type").Value = "MONTH" Then
                        .Cells("interest_type").Value = "YEAR"
                    Else
                        .Cells("interest_type").Value = "MONTH"
                    End If
                End If
                If .Cells("terms_type").Selected Then
                    ' terms_type cycles MONTH to YEAR to DAY and back to MONTH; any other value is
                    ' left unchanged.
                    If .Cells("terms_type").Value = "MONTH" Then
                        .Cells("terms_type").Value = "YEAR"
                    ElseIf .Cells("terms_type").Value = "YEAR" Then
                        .Cells("terms_type").Value = "DAY"
                    ElseIf .Cells("terms_type").Value = "DAY" Then
                        .Cells("terms_type").Value = "MONTH"
                    End If
                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub DataGridViewLoanCharges_Type_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles DataGridViewLoanCharges_Type.EditingControlShowing

        ' Forces typed text in the type grid to upper case.
        If TypeOf e.Control Is TextBox Then
            CType(e.Control, TextBox).CharacterCasing = CharacterCasing.Upper
        End If

    End Sub

    Private Sub DataGridViewLoanCharges_Type_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridViewLoanCharges_Type.KeyDown
        Dim i As Integer
        Try
            Select Case e.KeyCode
                ' Enter mirrors double-click for the loan type and interest_type cells only. Here
                ' interest_type changes only when it is MONTH or YEAR, and terms_type is not
                ' cycled.
                Case Keys.Enter

                    With DataGridViewLoanCharges_Type.CurrentRow
                        If .Cells("loan_type").Selected Then
                            UpdateGL()
                        End If

                        If .Cells("interest_type").Selected Then
                            If .Cells("interest_type").Value = "MONTH" Then
                                .Cells("interest_type").Value = "YEAR"
                            ElseIf .Cells("interest_type").Value = "YEAR" Then
                                .Cells("interest_type").Value = "MONTH"
                            End If
                        End If
                    End With
                    e.SuppressKeyPress = True
                ' Keys.Add is the numeric keypad plus key.
                Case Keys.Add
                    AddLoanCharges_Type_Items()
                    e.SuppressKeyPress = True
                Case Keys.Down
                    If myDataSetLoanCharges_Type.Tables(0).Rows.Count > 0 Then
                        i = myDataSetLoanCharges_Type.Tables(0).Rows.Count - 1

                        ' Down on the last row adds a new type unless that row is already an
                        ' unsaved addition; on an empty table it always adds.
                        If myBindingSourceLoanCharges_Type.Position = i Then
                            With CType(myBindingSourceLoanCharges_Type.Current, DataRowView).Row
                                If .RowState <> DataRowState.Added Then
                                    'if current row is added do not add again.
                                    AddLoanCharges_Type_Items()
                                End If
                            End With


                        End If
                    Else
                        AddLoanCharges_Type_Items()
                    End If

                Case Keys.Up

                    With myDataSetLoanCharges_Type.Tables(0)
                        If .Rows.Count > 0 Then
                            ' Only rows still in the Added state are dropped. RemoveCurrent
                            ' discards such a row outright instead of marking it for deletion in
                            ' the database.
                            If CType(myBindingSourceLoanCharges_Type.Current, DataRowView).Row.RowState = DataRowState.Added Then
                                myBindingSourceLoanCharges_Type.RemoveCurrent()
                            End If

                        End If
                    End With

            End Select

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Lets the user pick the loan-type GL account for the current type row. It then resets the
    ''' rates and terms and saves the row immediately.
    ''' </summary>
    Private Sub UpdateGL()
        Try
            With myDataSetLoanCharges_Type.Tables(0)
                If .Rows.Count <= 0 Then Exit Sub

                If fSelectLoanType.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Dim i = DataGridViewLoanCharges_Type.Rows.Count - 1
                    With CType(myBindingSourceLoanCharges_Type.Current, DataRowView).Row
                        .Item("idgl4") = fSelectLoanType.Idgl4_return
                        .Item("loan_type") = fSelectLoanType.short_name_return
                        .Item("gl4_code") = fSelectLoanType.gl4_code_return
                        ' The name keeps at most the first 25 characters of the picked GL name;
                        ' for example, a 30-character name loses its last 5 characters.
                        .Item("loan_charges_type") = Strings.Left(fSelectLoanType.gl4_name_return, 25)
                        .Item("interest_add_on") = False
                        .Item("service_add_on") = False
                        .Item("interest_rate") = 0
                        .Item("service_rate") = 0
                        .Item("terms") = 1

                        ' The state must be captured before Update, because Update accepts the
                        ' changes and the row stops being Added. Without this, a newly inserted
                        ' row would never get its key.
                        Dim wasAdded As Boolean = (.RowState = DataRowState.Added)
                        myBindingSourceLoanCharges_Type.EndEdit()
                        myAdapterLoanCharges_Type.Update(myDataSetLoanCharges_Type.Tables(0))

                        If wasAdded Then .Item("idloan_charges_type") = GetLastID()

                    End With

                End If


            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on close for admins only. EndEdit pushes any open grid edit into its row first, so
    ''' HasChanges sees it.
    ''' </summary>
    Private Sub CheckforChanges()
        Try
            If gbAdminStatus = False Then
                Exit Sub
            End If

            myBindingSourceLoanCharges_Type.EndEdit()

            myBindingSourceLoanCharges.EndEdit()

            If myDataSetLoanCharges_Type.HasChanges() Or myDataSetLoanCharges.HasChanges Then

                If MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, Me.Text) = MsgBoxResult.Yes Then
                    SaveDocument()
                End If

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ToolStripButtonLoanType_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButtonLoanType.Click

        UpdateGL()

    End Sub

    ''' <summary>
    ''' Trims incomplete trailing rows from both grids, then writes both tables. The inner Try
    ''' reports errors, and the outer Finally returns focus to the type grid even after an early
    ''' exit.
    ''' </summary>
    Private Sub SaveDocument()
        Try

            Try
                With myDataSetLoanCharges_Type.Tables(0)
                    If .Rows.Count <= 0 Then Exit Sub

                    Dim i = myDataSetLoanCharges_Type.Tables(0).Rows.Count - 1

                    With myDataSetLoanCharges_Type.Tables(0).Rows(i)
                        ' Only the last type row is checked: an unsaved addition missing its name
                        ' or loan-type GL account is discarded instead of being sent.
                        If .RowState = DataRowState.Added Then
                            If IsDBNull(.Item("loan_charges_type")) Or IsDBNull(.Item("idgl4")) Then
                                myBindingSourceLoanCharges_Type.RemoveAt(i)
                            End If
                        End If
                    End With

                    If myDataSetLoanCharges.Tables(0).Rows.Count > 0 Then
                        i = myDataSetLoanCharges.Tables(0).Rows.Count - 1
                        With myDataSetLoanCharges.Tables(0).Rows(i)
                            ' The last charge row is removed whenever it has no GL account,
                            ' whether or not it was ever saved.
                            If IsDBNull(.Item("idgl4")) Then
                                myBindingSourceLoanCharges.RemoveAt(i)
                            End If
                        End With
                    End If

                    myBindingSourceLoanCharges_Type.EndEdit()
                    myBindingSourceLoanCharges.EndEdit()

                    ' Types are written before charges, since charge rows carry the type's
                    ' idloan_charges_type. The success message appears only when something
                    ' actually changed.
                    If myDataSetLoanCharges_Type.HasChanges() Or myDataSetLoanCharges.HasChanges Then
                        myAdapterLoanCharges_Type.Update(myDataSetLoanCharges_Type.Tables(0))
                        myAdapterLoanCharges.Update(myDataSetLoanCharges.Tables(0))

                        MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                    End If
                End With

            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

        Finally
            DataGridViewLoanCharges_Type.Focus()
        End Try
    End Sub

    ''' <summary>
    ''' Despite the button name, this adds a charge row to the lower grid.
    ''' </summary>
    Private Sub ToolStripButtonAddLoanType_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButtonAddLoanType.Click
        AddLoanCharges_Items()
    End Sub

    ''' <summary>
    ''' Reloads the charge grid whenever the type grid's current row changes, once the loaded flag
    ''' allows it.
    ''' </summary>
    Private Sub DataGridViewLoanCharges_Type_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DataGridViewLoanCharges_Type.SelectionChanged

        If loaded = False Then Exit Sub

        Try
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            'reset

            IDMaster = 0

            With myDataSetLoanCharges_Type.Tables(0)
                ' Position is -1 when the binding source is empty; the Finally still restores the
                ' cursor.
                If myBindingSourceLoanCharges_Type.Position < 0 Then Exit Sub
                Dim row_state = CType(myBindingSourceLoanCharges_Type.Current, DataRowView).Row.RowState
                'if row state is new, disregard this it will generate context error
                If row_state <> DataRowState.Added Then
                    If .Rows.Count > 0 Then
                        If Not IsDBNull(CType(myBindingSourceLoanCharges_Type.Current, DataRowView).Row("idloan_charges_type")) Then
                            IDMaster = CType(myBindingSourceLoanCharges_Type.Current, DataRowView).Row("idloan_charges_type")
                            FillData_LoanCharges(IDMaster)
                        End If
                    End If
                Else
                    FillData_LoanCharges(IDMaster)
                End If
            End With


        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Picks the GL account for the current charge and saves the charge table at once. It requires
    ''' a saved current type row and at least one charge row.
    ''' </summary>
    Private Sub UpdateLoanItem()
        Try
            With myDataSetLoanCharges_Type.Tables(0)
                If .Rows.Count <= 0 Then Exit Sub

                With CType(myBindingSourceLoanCharges_Type.Current, DataRowView).Row
                    If .RowState = DataRowState.Added Then Exit Sub
                End With

            End With

            With myDataSetLoanCharges.Tables(0)

                If .Rows.Count <= 0 Then Exit Sub

                If fSelectGL.ShowDialog = Windows.Forms.DialogResult.OK Then
                    With CType(myBindingSourceLoanCharges.Current, DataRowView).Row
                        .Item("idgl4") = fSelectGL.Idgl4_return
                        .Item("gl4_code") = fSelectGL.gl4_code_return
                        .Item("gl4_name") = fSelectGL.gl4_name_return
                    End With

                    myBindingSourceLoanCharges.EndEdit()
                    ' Update inserts a new charge or updates an existing one. A still-null
                    ' idloan_charges_type key afterwards marks a fresh insert, which then gets its
                    ' key from GetLastID and its entry date from GetServerDate.
                    myAdapterLoanCharges.Update(myDataSetLoanCharges.Tables(0))
                    With CType(myBindingSourceLoanCharges.Current, DataRowView).Row
                        If IsDBNull(.Item("idloan_charges")) Then
                            .Item("idloan_charges") = GetLastID()
                            .Item("date_entered") = GetServerDate()
                        End If
                    End With


                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The percentage flag decides which value cell may be edited: percent when it is set, amount
    ''' when it is clear.
    ''' </summary>
    Private Sub DataGridViewLoanCharges_CellBeginEdit(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs) Handles DataGridViewLoanCharges.CellBeginEdit
        With DataGridViewLoanCharges.CurrentRow
            If .Cells("percent").Selected Then
                With CType(myBindingSourceLoanCharges.Current, DataRowView).Row
                    If .Item("percentage") = False Then
                        MsgBox("Amount only", MsgBoxStyle.Information, Me.Text)
                        e.Cancel = True
                    End If
                End With
            End If
            If .Cells("amount").Selected Then
                With CType(myBindingSourceLoanCharges.Current, DataRowView).Row
                    If .Item("percentage") = True Then
                        MsgBox("Percent only", MsgBoxStyle.Information, Me.Text)
                        e.Cancel = True
                    End If
                End With
            End If
        End With
    End Sub

    ''' <summary>
    ''' Rejects percent values above 99; the text is converted to a number for the comparison. For
    ''' example, "99" passes, while "99.5" and "100" are refused. Non-numeric text lands in the
    ''' Catch.
    ''' </summary>
    Private Sub DataGridViewLoanCharges_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles DataGridViewLoanCharges.CellValidating
        Try
            Dim headerText As String
            With DataGridViewLoanCharges
                Dim dataGridViewCell As DataGridViewCell = .Item(e.ColumnIndex, e.RowIndex)
                If dataGridViewCell.IsInEditMode Then
                    Dim CurrentValue As String = dataGridViewCell.EditedFormattedValue

                    headerText = .Columns(e.ColumnIndex).Name
                    If (headerText = "percent") Then
                        If CurrentValue > 99 Then
                            MsgBox("Percent not greater than 100.", MsgBoxStyle.Information, Me.Text)
                            e.Cancel = True
                        End If
                    End If

                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' A click on the percentage cell flips the charge between percentage and fixed-amount mode.
    ''' </summary>
    Private Sub DataGridViewLoanCharges_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DataGridViewLoanCharges.Click
        Try
            If myDataSetLoanCharges.Tables(0).Rows.Count <= 0 Then
                Exit Sub
            End If
            With DataGridViewLoanCharges.CurrentRow
                If .Cells("percentage").Selected Then
                    With CType(myBindingSourceLoanCharges.Current, DataRowView).Row

                        ' Switching to amount mode sets percent 0 and amount 1; switching to
                        ' percent mode sets percent 1 and amount 0, so only one value is ever in
                        ' force. The strings are converted to the column types on assignment.
                        If .Item("percentage") = True Then
                            .Item("percentage") = False
                            .Item("percent") = "0.0"
                            .Item("amount") = "1.00"
                        Else
                            .Item("percentage") = True
                            .Item("percent") = "1.0"
                            .Item("amount") = "0.00"
                        End If
                    End With
                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Double-clicking the GL name cell opens the GL picker for the current charge.
    ''' </summary>
    Private Sub DataGridViewLoanCharges_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridViewLoanCharges.DoubleClick
        If myDataSetLoanCharges.Tables(0).Rows.Count <= 0 Then
            Exit Sub
        End If
        With DataGridViewLoanCharges.CurrentRow
            If .Cells("gl4_name").Selected Then
                UpdateLoanItem()
            End If
        End With
    End Sub

    Private Sub DataGridViewLoanCharges_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles DataGridViewLoanCharges.EditingControlShowing
        Try
            If TypeOf e.Control Is TextBox Then
                With DataGridViewLoanCharges
                    ' The grid reuses one TextBox editor across cells, so the handler is removed
                    ' first and re-added only for the percent and amount cells. This keeps it
                    ' attached at most once and off every other column.
                    Dim tb As TextBox = e.Control
                    RemoveHandler tb.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
                    If .CurrentRow.Cells("percent").Selected Or .CurrentRow.Cells("amount").Selected Then
                        AddHandler tb.KeyPress, AddressOf TextBox_DecimalNumberOnly_KeyPress
                    End If
                End With

            End If
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Deletes the current charge from the database right away, for admins and after confirmation.
    ''' </summary>
    Private Sub ToolStripButtonDeleteLoanCharges_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButtonDeleteLoanCharges.Click
        Try
            If gbAdminStatus = False Then
                Exit Sub
            End If

            With myDataSetLoanCharges.Tables(0)
                If .Rows.Count <= 0 Then Exit Sub

                If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                    Application.DoEvents()

                    myBindingSourceLoanCharges.RemoveCurrent()
                    myBindingSourceLoanCharges.EndEdit()

                    myAdapterLoanCharges.Update(myDataSetLoanCharges.Tables(0))
                    ' The reload rebuilds the type table too, so the type selection returns to its
                    ' first row.
                    RefreshData()
                End If
            End With


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ToolStripButtonUpdateLoanItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButtonUpdateLoanItem.Click
        UpdateLoanItem()
    End Sub

    Private Sub DataGridViewLoanCharges_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridViewLoanCharges.KeyDown
        Dim i As Integer
        Try
            ' Enter edits the current charge, numpad + adds one, Down on the last row adds one
            ' only when that row has a GL account, and Up drops a blank unsaved row.
            e.SuppressKeyPress = False

            Select Case e.KeyCode
                Case Keys.Enter


                    With DataGridViewLoanCharges.CurrentRow
                        If .Cells("gl4_name").Selected Then
                            UpdateLoanItem()
                        End If

                        If .Cells("percentage").Selected Then

                            With CType(myBindingSourceLoanCharges.Current, DataRowView).Row
                                If .Item("percentage") = True Then
                                    .Item("percentage") = False
                                    .Item("percent") = "0.0"
                                    .Item("amount") = "1.00"
                                Else
                                    .Item("percentage") = True
                                    .Item("percent") = "1.0"
                                    .Item("amount") = "0.00"
                                End If
                            End With


                        End If
                    End With
                    e.SuppressKeyPress = True
                Case Keys.Add
                    AddLoanCharges_Items()
                    e.SuppressKeyPress = True

                Case Keys.Down
                    i = myDataSetLoanCharges.Tables(0).Rows.Count - 1
                    ' An empty charge table gives i = -1, so Down adds the first row.
                    If i < 0 Then
                        AddLoanCharges_Items()
                    ElseIf myBindingSourceLoanCharges.Position = i Then

                        With CType(myBindingSourceLoanCharges.Current, DataRowView).Row
                            If Not IsDBNull(.Item("idgl4")) Then
                                AddLoanCharges_Items()
                            End If
                        End With


                    End If


                Case Keys.Up
                    With CType(myBindingSourceLoanCharges.Current, DataRowView).Row
                        ' Only a row that is both new and still without a GL account is dropped,
                        ' so saved charges are never removed by Up.
                        If IsDBNull(.Item("idgl4")) And .RowState = DataRowState.Added Then
                            myBindingSourceLoanCharges.RemoveCurrent()
                        End If
                    End With


            End Select

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the combo box list: this project's GL accounts flagged subsidiary and debit with
    ''' account = 0, shown by short name when one exists, otherwise by the full GL name.
    ''' </summary>
    Private Sub FillData_LoanType()
        Dim myTables As New DataTable
        Dim myAdapter As New MySqlDataAdapter
        Dim myCommand As New MySqlCommand
        Try
            Dim sMsg As String = Nothing

            'get the gl title for the combobox.
            myCommand.Connection = myConn
            myCommand.CommandText = "SELECT idgl4, if(isnull(short_name),gl4_name,short_name) as gl4_name FROM gl4 WHERE idproject=@idproject AND subsidiary='1' AND debit='1' AND account='0' ORDER BY gl4_name"
            myCommand.Parameters.AddWithValue("@idproject", ProjectID)

            myTables.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myDataSetLoanType, "gl4")

            If myDataSetLoanType.Tables(0).Rows.Count > 0 Then
                ' The combo box is bound only when accounts exist; otherwise it stays empty and
                ' FillData_LoanCharges_Type loads nothing.
                ComboBoxLoanType.DataSource = myDataSetLoanType.Tables(0)
                ComboBoxLoanType.DisplayMember = "gl4_name"
                ComboBoxLoanType.ValueMember = "idgl4"
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myTables.Dispose()
            myAdapter.Dispose()
            myCommand.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' Binding the combo box at startup raises this event while loaded is still False, so only
    ''' later user changes reload the grids.
    ''' </summary>
    Private Sub ComboBoxLoanType_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBoxLoanType.SelectedIndexChanged

        Try
            If loaded Then
                FillData_LoanCharges_Type()
                IDMaster = 0

                ' Only the first row becomes current after the refill. Its key, or 0 when there
                ' are no types, selects which charges load.
                If myDataSetLoanCharges_Type.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(CType(myBindingSourceLoanCharges_Type.Current, DataRowView).Row("idloan_charges_type")) Then
                        IDMaster = CType(myBindingSourceLoanCharges_Type.Current, DataRowView).Row("idloan_charges_type")
                    End If
                End If
                FillData_LoanCharges(IDMaster)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub


End Class
