Public Class frmFiscalYear
    ''' <summary>
    ''' The instance created here is replaced in the Shown handler by
    ''' CreateAdapterCommands_Fiscal_Year before any fill.
    ''' </summary>
    Dim myAdapterFiscal_Year As New MySql.Data.MySqlClient.MySqlDataAdapter
    Dim myDataSetFiscal_Year As New DataSet
    Dim myBindingSourceFiscal_Year As New BindingSource
    Dim myAdapterFiscal_Month As New MySql.Data.MySqlClient.MySqlDataAdapter
    Dim myDataSetFiscal_Month As New DataSet
    Dim myBindingSourceFiscal_Month As New BindingSource
    ''' <summary>
    ''' Id of the fiscal year whose months are loaded. It is 0 when there are no year rows, and new
    ''' month rows copy it as their foreign key.
    ''' </summary>
    Dim IDMaster As Integer
    Private fSelectLoanType As New frmSelectLoanType
    Private fSelectGL As New frmSelectGL_All
    ''' <summary>
    ''' Set by CheckforChanges and read by FormClosing to decide whether to cancel the close.
    ''' </summary>
    Private SaveFailed As Boolean = False
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmLoanCharges_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The form stays open only if the user chose to save and SaveDocument returned False.
        ' Answering No lets it close.
        CheckforChanges()
        e.Cancel = SaveFailed
    End Sub

    Private Sub frmLoanCharges_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Modifiers must equal Control exactly, so Ctrl+Shift+S does not match.
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            SaveDocument()
            e.SuppressKeyPress = True
        End If

        ' Tab cycles through a fixed ring: year grid, year spinner, month grid, month picker, then
        ' back to the year grid. The key is suppressed even when none of these has focus.
        If e.KeyCode = Keys.Tab Then
            If DataGridViewFiscalYear.Focused Then
                NumericUpDownYear.Focus()
            ElseIf NumericUpDownYear.Focused Then
                DataGridViewFiscalMonth.Focus()
            ElseIf DataGridViewFiscalMonth.Focused Then
                DateTimePickerFiscalMonth.Focus()
            ElseIf DateTimePickerFiscalMonth.Focused Then
                DataGridViewFiscalYear.Focus()
            End If
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub frmLoanCharges_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try
            ' Lets the form finish painting before the database queries run.
            Application.DoEvents()
            myAdapterFiscal_Year = CreateAdapterCommands_Fiscal_Year()
            myAdapterFiscal_Month = CreateAdapterCommands_Fiscal_Month()
            RefreshData()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub RefreshData()
        Try
            Cursor = Cursors.WaitCursor
            Application.DoEvents()
            FillData_Fiscal_Year()
            ' With no year rows, IDMaster stays 0 and the month query runs with id 0.
            IDMaster = 0
            If DataGridViewFiscalYear.Rows.Count > 0 Then
                IDMaster = DataGridViewFiscalYear.CurrentRow.Cells("idfiscal_year").Value
            End If
            FillData_Fiscal_Month(IDMaster)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Cursor = Cursors.Default
            DataGridViewFiscalYear.Focus()
        End Try
    End Sub

    Private Sub FillData_Fiscal_Year()
        Try
            Dim strExpression As String = Nothing
            ' Clearing first makes Fill create a fresh table, so Tables(0) is always the newly
            ' loaded one. Any unsaved rows are discarded here.
            myDataSetFiscal_Year.Tables.Clear()
            myAdapterFiscal_Year.Fill(myDataSetFiscal_Year, "Fiscal_Year")
            myBindingSourceFiscal_Year.DataSource = myDataSetFiscal_Year.Tables(0)
            Me.DataGridViewFiscalYear.DataSource = myBindingSourceFiscal_Year
            Me.BindingNavigatorLoanCharges_Type.BindingSource = myBindingSourceFiscal_Year
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub FillData_Fiscal_Month(id As Integer)
        Try
            Dim strExpression As String = Nothing
            myDataSetFiscal_Month.Tables.Clear()
            ' The select command built by CreateAdapterCommands_Fiscal_Month must define this
            ' parameter, or this line throws and the month grid is not rebound.
            myAdapterFiscal_Month.SelectCommand.Parameters("@idfiscal_year").Value = id
            myAdapterFiscal_Month.Fill(myDataSetFiscal_Month, "Fiscal_Month")
            myBindingSourceFiscal_Month.DataSource = myDataSetFiscal_Month.Tables(0)
            Me.DataGridViewFiscalMonth.DataSource = myBindingSourceFiscal_Month
            Me.BindingNavigatorLoanCharges.BindingSource = myBindingSourceFiscal_Month
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        Set_DataGridview_Properties(DataGridViewFiscalYear, 5, False, False)
        Set_DataGridview_Properties(DataGridViewFiscalMonth, 10, False, False)

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub ButtonSave_Click(sender As Object, e As EventArgs) Handles ButtonSave.Click
        SaveDocument()
    End Sub

    Private Sub ToolStripButtonTranDelete_Click(sender As Object, e As EventArgs) Handles ToolStripButtonTranDelete.Click
        Try
            ' Deleting a year is written to the database at once, with no separate save. Only the
            ' year table is sent, so month rows are not touched here.
            If gbAdminStatus = False Then Return
            If myDataSetFiscal_Year.Tables(0).Rows.Count <= 0 Then Exit Sub

            If MsgBox("Do you want to DELETE this DOCUMENT?", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, MsgBoxStyle), Me.Text) = MsgBoxResult.Yes Then
                Application.DoEvents()
                myBindingSourceFiscal_Year.RemoveCurrent()
                myBindingSourceFiscal_Year.EndEdit()
                myAdapterFiscal_Year.Update(myDataSetFiscal_Year.Tables(0))
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ToolStripButtonAddLoanCharges_Type_Click(sender As Object, e As EventArgs) Handles ToolStripButtonAddLoanCharges_Type.Click
        AddFiscalYear()
    End Sub

    Private Sub AddFiscalYear()
        Try
            If gbAdminStatus = False Then Return
            Dim row As DataRow
            row = myDataSetFiscal_Year.Tables(0).NewRow()
            ' The new year takes its value from the spinner and is saved immediately rather than
            ' left pending.
            row("fiscal_year") = NumericUpDownYear.Value
            row("date_entered") = GetServerDate()
            row("idusers") = gsUserID
            myDataSetFiscal_Year.Tables(0).Rows.Add(row)
            ' SaveDocument also sends any pending month changes. After a successful save, the
            ' refill brings in the id the server assigned to the new row, and MoveLast moves to
            ' the last row of the refilled table.
            If SaveDocument() = True Then
                FillData_Fiscal_Year()
                myBindingSourceFiscal_Year.MoveLast()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub AddFiscal_Month()
        Try
            If gbAdminStatus = False Then Return
            ' If the year grid is empty, IDMaster keeps whatever value it last held.
            If DataGridViewFiscalYear.Rows.Count > 0 Then
                IDMaster = DataGridViewFiscalYear.CurrentRow.Cells("idfiscal_year").Value
            End If
            Dim row As DataRow
            row = myDataSetFiscal_Month.Tables(0).NewRow()
            row("idfiscal_year") = IDMaster
            ' Both dates start as the picker value, to be edited in the grid. For example, a
            ' picker value in March gives fiscal_month "March" with month_beg equal to month_end.
            ' The row stays pending until a save.
            row("fiscal_month") = MonthName(DateTimePickerFiscalMonth.Value.Month, False)
            row("month_beg") = DateTimePickerFiscalMonth.Value
            row("month_end") = DateTimePickerFiscalMonth.Value
            row("date_entered") = GetServerDate()
            row("idusers") = gsUserID
            myDataSetFiscal_Month.Tables(0).Rows.Add(row)
            myBindingSourceFiscal_Month.MoveLast()
            DataGridViewFiscalMonth.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CheckforChanges()
        ' Reset before any early return, so a value left over from an earlier failure cannot block
        ' the close.
        SaveFailed = False
        Try
            If gbAdminStatus = False Then Return
            ' EndEdit commits a cell edit still in progress, so HasChanges sees it.
            myBindingSourceFiscal_Year.EndEdit()
            myBindingSourceFiscal_Month.EndEdit()
            If (myDataSetFiscal_Year.HasChanges = True) Or (myDataSetFiscal_Month.HasChanges = True) Then
                ' Answering No leaves the changes pending in the datasets; closing stops only
                ' when the save fails.
                If MsgBox("Your changes haven't been saved yet. Do you want to save them?", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Information, MsgBoxStyle), Me.Text) = MsgBoxResult.Yes Then
                    SaveFailed = Not SaveDocument()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Function SaveDocument() As Boolean
        SaveDocument = False
        Try
            If gbAdminStatus = False Then Return False
            ' Exit Function returns the False set above, so nothing is saved while there are no
            ' year rows, even if month rows changed.
            If myDataSetFiscal_Year.Tables(0).Rows.Count <= 0 Then Exit Function


            myBindingSourceFiscal_Year.EndEdit()
            myBindingSourceFiscal_Month.EndEdit()
            ' With no changes, the result stays False and no message is shown.
            If (myDataSetFiscal_Year.HasChanges) Or (myDataSetFiscal_Month.HasChanges) Then

                ' Years are sent before months. If the month update throws, the year changes
                ' already sent stay in the database.
                myAdapterFiscal_Year.Update(myDataSetFiscal_Year.Tables(0))
                myAdapterFiscal_Month.Update(myDataSetFiscal_Month.Tables(0))
                MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                SaveDocument = True
            End If
        Catch ex As Exception
            ' Errors are classified only by searching the message text with Like wildcards. A
            ' message containing both "Column" and "Duplicate" gets the empty-column text.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
                ' An unsaved new year has no id yet, so Find with DBNull locates it and removes
                ' it, keeping the duplicate from being retried on the next save. Only the first
                ' such row is removed.
                Dim intResult As Integer = myBindingSourceFiscal_Year.Find("idFiscal_Year", DBNull.Value)
                If intResult >= 0 Then myBindingSourceFiscal_Year.RemoveAt(intResult)
            Else
                MsgBox(ex.Message)
            End If
        Finally
            DataGridViewFiscalYear.Focus()
        End Try
    End Function

    Private Sub ToolStripButtonAddLoanType_Click(sender As Object, e As EventArgs) Handles ToolStripButtonAddLoanType.Click
        AddFiscal_Month()
    End Sub

    Private Sub DataGridViewFiscalYear_GotFocus(sender As Object, e As EventArgs) Handles DataGridViewFiscalYear.GotFocus
        DataGridViewFiscalYear.ColumnHeadersDefaultCellStyle.BackColor = Color.LightCyan
    End Sub

    Private Sub DataGridViewFiscalYear_LostFocus(sender As Object, e As EventArgs) Handles DataGridViewFiscalYear.LostFocus
        DataGridViewFiscalYear.ColumnHeadersDefaultCellStyle.BackColor = Color.WhiteSmoke
    End Sub

    Private Sub DataGridViewLoanCharges_Type_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridViewFiscalYear.SelectionChanged
        If myDataSetFiscal_Year.Tables(0).Rows.Count <= 0 Then Exit Sub
        Try
            Cursor = Cursors.WaitCursor
            Application.DoEvents()
            ' Offers to save first, because FillData_Fiscal_Month clears the month table and would
            ' lose unsaved month rows.
            CheckforChanges()
            IDMaster = 0
            If DataGridViewFiscalYear.Rows.Count > 0 Then
                ' A new, unsaved year has a DBNull id. In that case the months are not reloaded
                ' and the grid keeps showing the previous year's months.
                If Not IsDBNull(DataGridViewFiscalYear.CurrentRow.Cells("idfiscal_year").Value) Then
                    IDMaster = DataGridViewFiscalYear.CurrentRow.Cells("idfiscal_year").Value
                    FillData_Fiscal_Month(IDMaster)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub ToolStripButtonDeleteLoanCharges_Click(sender As Object, e As EventArgs) Handles ToolStripButtonDeleteLoanCharges.Click
        Try
            If gbAdminStatus = False Then Return
            If myDataSetFiscal_Month.Tables(0).Rows.Count <= 0 Then Exit Sub

            If MsgBox("Do you want to DELETE this item?", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, MsgBoxStyle), Me.Text) = MsgBoxResult.Yes Then
                Application.DoEvents()
                ' This only marks the month row as deleted. The database changes on the next save,
                ' or when the user accepts the unsaved-changes prompt.
                myBindingSourceFiscal_Month.RemoveCurrent()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub DataGridViewFiscalMonth_GotFocus(sender As Object, e As EventArgs) Handles DataGridViewFiscalMonth.GotFocus
        DataGridViewFiscalMonth.ColumnHeadersDefaultCellStyle.BackColor = Color.LightCyan
    End Sub

    Private Sub DataGridViewFiscalMonth_LostFocus(sender As Object, e As EventArgs) Handles DataGridViewFiscalMonth.LostFocus
        DataGridViewFiscalMonth.ColumnHeadersDefaultCellStyle.BackColor = Color.WhiteSmoke
    End Sub

    Private Sub NumericUpDownYear_GotFocus(sender As Object, e As EventArgs) Handles NumericUpDownYear.GotFocus
        NumericUpDownYear.BackColor = Color.LightCyan
    End Sub

    Private Sub NumericUpDownYear_LostFocus(sender As Object, e As EventArgs) Handles NumericUpDownYear.LostFocus
        NumericUpDownYear.BackColor = Color.White
    End Sub

End Class
