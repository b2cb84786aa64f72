' Loads and wires up a cash disbursement check form and maps its keyboard shortcuts. On Load it
' adds a calendar column for check dates to the check grid, orders the grid columns and reads the
' user's add right. On Shown it builds every data adapter, loads document numbers and data, then
' binds the header controls to the binding sources. Each FillData_ routine clears its dataset,
' sets its select parameters, fills, and points a binding source at the new table, so the adapters
' from Shown must exist before any fill runs. KeyDown routes function keys and Ctrl combinations
' to posting, printing, saving and focus routines.
Partial Public Class frmTranCashDisbursementCheck
    Inherits System.Windows.Forms.Form

#Region "DataTransaction"

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmTranCashCollection_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' FormClosing fires on any close, including the one from btnClose, so CheckforChanges runs
        ' however the form is closed.
        Call CheckforChanges()
    End Sub

    Private Sub frmTranCashCollection_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode

            Case Keys.Add
                ' Both branches add a document; an empty starting number box only adds a
                ' StartingNumber call before it.
                If TextBoxStartingNumber.Text = Nothing Then
                    Call StartingNumber()
                    Call AddNewDocument()
                Else
                    Call AddNewDocument()
                End If
            Case Keys.F1
                Call F1Help()
            Case Keys.F3
                Call Item_Explanation()
            Case Keys.F4
                ButtonCheckPrint.PerformClick()
            Case Keys.F5
                Call PostTran()
            Case Keys.F6
                Call CancelTran()
            Case Keys.F7
                ButtonPrintWD.PerformClick()
            Case Keys.F8
                ButtonPrintDocCustom.PerformClick()
            Case Keys.F9
                Call UpdateLoanNewRelease()
            Case Keys.Divide
                ButtonSearch.PerformClick()

            ' Tab cycles focus dgvTranDet to dgvCheck to btnAddExp and back; the key is suppressed
            ' even when none of the three has focus, so Tab then moves nothing.
            Case Keys.Tab
                If dgvTranDet.Focused Then
                    dgvCheck.Focus()
                ElseIf dgvCheck.Focused Then
                    btnAddExp.Focus()
                ElseIf btnAddExp.Focused Then
                    dgvTranDet.Focus()
                End If
                e.SuppressKeyPress = True

            Case Keys.F11
                DateTimePickerDocDate.Focus()
            Case Keys.F12
                Call AddTrandetItem()
                dgvTranDet.Focus()
        End Select
        ' These checks run after the Select Case and require Control alone, with no Shift or Alt.
        ' Since the Select ignores modifiers, Ctrl+F1 runs F1Help in the Select and then Notes
        ' here.
        If e.KeyCode = Keys.Down AndAlso e.Modifiers = Keys.Control Then
            Call AddTrandetItem()
        End If
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            btnSave.PerformClick()
        End If
        If e.KeyCode = Keys.N AndAlso e.Modifiers = Keys.Control Then
            Call AddNewDocument()
        End If
        If e.KeyCode = Keys.K AndAlso e.Modifiers = Keys.Control Then
            ToolStripButtonAddCheck.PerformClick()
        End If
        If e.KeyCode = Keys.F1 AndAlso e.Modifiers = Keys.Control Then
            Call Notes()
        End If

        If e.KeyCode = Keys.D AndAlso e.Modifiers = Keys.Control Then
            DateTimePickerDocDate.Focus()
        End If
        If e.KeyCode = Keys.T AndAlso e.Modifiers = Keys.Control Then
            dgvTranDet.Focus()
        End If
        If e.KeyCode = Keys.G AndAlso e.Modifiers = Keys.Control Then
            Call UpdateGL_Only()
        End If

    End Sub


#End Region

#Region "FillData"
    Private Sub frmTranCashCollection_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MDIParent1.StatusInitial.Text = "CV Loading..."
        ' The calendar column binds to check_date, and the plain check_date column is hidden, so
        ' users edit dates through the calendar shown at position 3.
        Dim cal As New CalendarColumn
        With cal
            .DataPropertyName = "check_date"
            .HeaderText = "Check Date"
            .Name = "date_calendar"
            .Width = 100
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .SortMode = DataGridViewColumnSortMode.NotSortable
        End With
        dgvCheck.Columns.Add(cal)
        ' The named columns must already exist in the grid's design; a missing name returns
        ' Nothing and the DisplayIndex assignment throws.
        With dgvCheck
            .Columns("bankname").DisplayIndex = 0
            .Columns("check_number").DisplayIndex = 1
            .Columns("check_date").DisplayIndex = 2
            .Columns("check_date").Visible = False
            .Columns("date_calendar").DisplayIndex = 3
            .Columns("check_amount").DisplayIndex = 4
            .Columns("maker").DisplayIndex = 5
            .Columns("payee").DisplayIndex = 6
        End With

        ' AddRight comes from GetAddRight for the current user and the cash disbursement
        ' transaction module.
        AddRight = GetAddRight(gsUserID, "TRANSACTION-CASH DISBURSEMENT")
    End Sub

    Private Sub frmTranCashCollection_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            ' Lets the form paint before the adapter setup and data loading below.
            Application.DoEvents()
            DocType_ID = GetDocTypeID("CASH DISBURSEMENT")

            ' The adapters are created here, so no FillData routine may run before Shown.
            myAdapterTran = CreateAdapterCommands_Tran()
            myAdapterTranDet = CreateAdapterCommands_TranDet()
            myAdapterCheck = CreateAdapterCommands_Check_Out()
            myAdapterExp = CreateAdapterCommands_Explanation()
            myAdapterUsers = CreateAdapterCommands_Users()
            myAdapterDocNumUsed = CreateAdapterCommands_DocNum()

            myAdapterTranBatch = CreateAdapterCommands_TranBatch()
            myAdapterTranDetBatch = CreateAdapterCommands_TranDetBatch()

            ' Document numbers load first because FillData_Tran selects by the current document
            ' number row.
            Call FillData_DocNumUsed()
            Call RefreshData()
            ' Bindings point at binding sources, not tables, so the FillData routines can swap
            ' DataSource later without rebinding these controls.
            TextBoxDocNumID.DataBindings.Add("Text", myBindingSourceDocNumUsed, "iddoc_num")
            TextBoxDocNum.DataBindings.Add("Text", myBindingSourceTran, "doc_num")
            TextBoxDocType.DataBindings.Add("Text", myBindingSourceTran, "doc_type")
            DateTimePickerDocDate.DataBindings.Add("Text", myBindingSourceTran, "doc_date")
            CheckBoxPosted.DataBindings.Add("Checked", myBindingSourceTran, "posted")
            CheckBoxCancelled.DataBindings.Add("Checked", myBindingSourceTran, "cancelled")
            CheckBoxSummary.DataBindings.Add("Checked", myBindingSourceTran, "summary")

            TextBoxUser.DataBindings.Add("Text", myBindingSourceTran, "user_name")
            TextBoxExplanation.DataBindings.Add("Text", myBindingSourceExp, "explanation")
            TextBoxDateCreated.DataBindings.Add("Text", myBindingSourceTran, "date_created")
            TextBoxLastUpdate.DataBindings.Add("Text", myBindingSourceTran, "last_update")
            Call UpdateReadOnlyStatus()
            dgvTranDet.Focus()
            MDIParent1.StatusInitial.Text = "CV Ready"
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Resets the cursor whether loading succeeded or failed.
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub FillData_Tran()
        Try
            Dim docnum_id As String = Nothing
            ' docnum_id stays Nothing when there are no document numbers or no current position.
            ' Position indexes Tables(0) directly, so it matches only while the binding source
            ' lists rows in table order.
            If myDataSetDocNumUsed.Tables(0).Rows.Count > 0 AndAlso myBindingSourceDocNumUsed.Position >= 0 Then
                docnum_id = myDataSetDocNumUsed.Tables(0).Rows(myBindingSourceDocNumUsed.Position)("iddoc_num")
            End If
            ' Clearing the tables makes Fill create a fresh "tran" table at index 0, which the
            ' binding source then takes.
            myDataSetTran.Tables.Clear()
            ' Failures from CInt or Fill land in the Catch and show only a message; the binding
            ' source then keeps its previous source.
            myAdapterTran.SelectCommand.Parameters("@idproject").Value = CInt(ProjectID)
            myAdapterTran.SelectCommand.Parameters("@iddoc_type").Value = CInt(DocType_ID)
            myAdapterTran.SelectCommand.Parameters("@iddoc_num").Value = docnum_id
            myAdapterTran.Fill(myDataSetTran, "tran")
            myBindingSourceTran.DataSource = myDataSetTran.Tables(0)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub FillData_TranDet(ByVal id As Integer)
        Try
            myDataSetTranDet.Tables.Clear()
            myAdapterTranDet.SelectCommand.Parameters("@idtran").Value = id
            myAdapterTranDet.Fill(myDataSetTranDet, "trandet")
            myBindingSourceTranDet.DataSource = myDataSetTranDet.Tables(0)
            dgvTranDet.DataSource = myBindingSourceTranDet
            BindingNavigator_TranDet.BindingSource = myBindingSourceTranDet
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as FillData_TranDet, for the check rows of transaction id.
    ''' </summary>
    Private Sub FillData_Check(ByVal id As Integer)
        Try
            myDataSetCheck.Tables.Clear()
            myAdapterCheck.SelectCommand.Parameters("@idtran").Value = id
            myAdapterCheck.Fill(myDataSetCheck, "check")
            myBindingSourceCheck.DataSource = myDataSetCheck.Tables(0)
            dgvCheck.DataSource = myBindingSourceCheck
            BindingNavigator_Check.BindingSource = myBindingSourceCheck
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Only the binding source is updated; TextBoxExplanation is bound to it in Shown, so the text
    ''' follows the new table.
    ''' </summary>
    Private Sub FillData_Explanation(ByVal id As Integer)
        Try
            myDataSetExp.Tables.Clear()
            myAdapterExp.SelectCommand.Parameters("@idtran").Value = id
            myAdapterExp.Fill(myDataSetExp, "explanation")
            myBindingSourceExp.DataSource = myDataSetExp.Tables(0)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The users adapter takes no parameters, so this loads every row its select returns.
    ''' </summary>
    Private Sub FillData_Users()
        Try
            myDataSetUsers.Tables.Clear()
            myAdapterUsers.Fill(myDataSetUsers, "Users")
            myBindingSourceUsers.DataSource = myDataSetUsers.Tables(0)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

End Class
