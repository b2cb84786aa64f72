' Runs a cash-collection transaction screen over MySQL data adapters. Load reads the user's add
' right, the default collector and the collector-change flag. Shown then builds every adapter,
' fills the used document numbers and binds the header controls, so the FillData methods depend on
' Shown having run first. The used-document-number list drives navigation: BindingNavigator_Tran
' moves through myBindingSourceDocNumUsed, and FillData_Tran reads its current position to choose
' which transaction header to load. Detail, check and explanation data are reloaded per
' transaction id, each fill clearing its dataset before refilling it.
Imports MySql.Data.MySqlClient
Partial Public Class frmTranCashCollection2
    Inherits System.Windows.Forms.Form

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        ' Close raises FormClosing, so the change check below also runs when this button is used.
        Me.Close()
    End Sub

    Private Sub frmTranCashCollection_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Every way of closing the form reaches this handler, so CheckforChanges is not tied to
        ' btnClose.
        CheckforChanges()
    End Sub
    Private Sub frmTranCashCollection_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' The Select compares KeyCode only, so a modified key such as Shift+F3 still matches Case
        ' Keys.F3 here as well as the modifier checks further down.
        Select Case e.KeyCode
            Case Keys.Add
                ' A collector id of zero or less means none is set; only an admin or a user with
                ' the collector-change flag gets the picker, otherwise the plus key does nothing.
                If CollectorID <= 0 Then
                    If gbAdminStatus Or Collector_Change Then
                        If fSelectCollector.ShowDialog = DialogResult.OK Then

                            ' The picked collector's name and id are stored before StartingNumber
                            ' and AddNewDocument run.
                            TextBoxCollectorSetting.Text = fSelectCollector.collector_name_return
                            CollectorID = fSelectCollector.idcollector_return

                            StartingNumber()
                            AddNewDocument()
                        End If
                    End If
                Else
                    AddNewDocument()
                End If
            Case Keys.F1
                F1Help()
            Case Keys.F3
                Item_Explanation()
            Case Keys.F4
                ' FormatNumber with two decimals, a leading digit and parentheses for negatives,
                ' so a total of -0.5 shows as (0.50).
                TextBoxTotalCollection.Text = FormatNumber(TotalCollection(), 2, TriState.True, TriState.True)
            Case Keys.F5
                PostTran()
                ' After posting, focus moves to ComboBoxOtherCash.
                ComboBoxOtherCash.Focus()
            Case Keys.F6
                CancelTran()
            Case Keys.F8
                ButtonCustomPrint.PerformClick()
            Case Keys.Divide
                ButtonSearch.PerformClick()
            Case Keys.Tab
                ' Tab cycles dgvTranDet, dgvCheck, btnAddExp and back; when focus is elsewhere
                ' nothing moves, but the key is still suppressed.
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
                AddTrandetItem()
                dgvTranDet.Focus()
        End Select

        ' The modifier checks test for equality, so Ctrl+Down matches but Ctrl+Shift+Down does
        ' not.
        If e.KeyCode = Keys.Down AndAlso e.Modifiers = Keys.Control Then
            AddTrandetItem()
        End If
        If e.KeyCode = Keys.K AndAlso e.Modifiers = Keys.Control Then
            ToolStripButtonAddCheck.PerformClick()
        End If
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            btnSave.PerformClick()
        End If
        If e.KeyCode = Keys.N AndAlso e.Modifiers = Keys.Control Then
            ' Unlike the plus key, Ctrl+N calls AddNewDocument without checking whether a
            ' collector is set.
            AddNewDocument()
        End If

        If e.KeyCode = Keys.F2 AndAlso e.Modifiers = Keys.Alt Then
            ShortCutKeys()
        End If

        If e.KeyCode = Keys.F2 AndAlso e.Modifiers = Keys.Shift Then
            With dgvTranDet
            End With
        End If
        If e.KeyCode = Keys.F3 AndAlso e.Modifiers = Keys.Shift Then
            With dgvTranDet
            End With
        End If
        If e.KeyCode = Keys.F4 AndAlso e.Modifiers = Keys.Shift Then
            With dgvTranDet
            End With
        End If
        If e.KeyCode = Keys.F7 AndAlso e.Modifiers = Keys.Shift Then
            With dgvTranDet
            End With
        End If
        ' Ctrl+D gives the same focus move as F11 above.
        If e.KeyCode = Keys.D AndAlso e.Modifiers = Keys.Control Then
            DateTimePickerDocDate.Focus()
        End If
        If e.KeyCode = Keys.T AndAlso e.Modifiers = Keys.Control Then
            dgvTranDet.Focus()
        End If
    End Sub
    Private Sub frmTranCashCollection_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The document-number id stays bound to this box, but its text is drawn transparent.
        TextBoxDocNumID.ForeColor = Color.Transparent
        AddRight = GetAddRight(gsUserID, "TRANSACTION-CASH COLLECTION")

        ' If Get_Collector returns an id of zero or less, the plus key later prompts for a
        ' collector before adding a document.
        Dim Temp_Collector_Info As COLLECTOR_INFO = Get_Collector()
        CollectorID = Temp_Collector_Info.idcollector
        TextBoxCollectorSetting.Text = Temp_Collector_Info.collector_name

        Collector_Change = Get_CollectorChange()

        FillData_OtherCash()
    End Sub
    Private Sub frmTranCashCollection_Shown(sender As System.Object, e As System.EventArgs) Handles Me.Shown
        Try
            ' DoEvents lets the form finish painting before the database work below starts.
            Application.DoEvents()

            DocType_ID = GetDocTypeID("CASH COLLECTION")
            ' Every adapter must exist before any FillData call, because each fill sets parameters
            ' on its adapter's SelectCommand.
            myAdapterTran = CreateAdapterCommands_Tran()
            myAdapterTranDet = CreateAdapterCommands_TranDet()
            myAdapterCheck = CreateAdapterCommands_Check()

            myAdapterExp = CreateAdapterCommands_Explanation()
            myAdapterUsers = CreateAdapterCommands_Users()
            myAdapterDocNumUsed = CreateAdapterCommands_DocNum()

            ' FillData_DocNumUsed leaves its binding source on the last row before RefreshData
            ' runs.
            FillData_DocNumUsed()
            RefreshData()

            ' The controls are bound to binding sources, not tables, so they stay bound when a
            ' later fill replaces a source's DataSource.
            TextBoxDocNumID.DataBindings.Add("Text", myBindingSourceDocNumUsed, "iddoc_num")
            TextBoxDocNum.DataBindings.Add("Text", myBindingSourceTran, "doc_num")
            TextBoxDocType.DataBindings.Add("Text", myBindingSourceTran, "doc_type")
            DateTimePickerDocDate.DataBindings.Add("Value", myBindingSourceTran, "doc_date")
            CheckBoxPosted.DataBindings.Add("Checked", myBindingSourceTran, "posted")
            CheckBoxCancelled.DataBindings.Add("Checked", myBindingSourceTran, "cancelled")
            TextBoxCollector.DataBindings.Add("Text", myBindingSourceTran, "col_name")
            TextBoxUser.DataBindings.Add("Text", myBindingSourceTran, "user_name")
            TextBoxExplanation.DataBindings.Add("Text", myBindingSourceExp, "explanation")

            UpdateReadOnlyStatus()

            dgvTranDet.Focus()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub FillData_Tran()
        Try
            Dim myIDDocNum As String = Nothing
            ' With no used numbers or no current position, myIDDocNum stays Nothing and is passed
            ' that way to @iddoc_num.
            If Not myDataSetDocNumUsed.Tables(0).Rows.Count <= 0 Then
                If Not myBindingSourceDocNumUsed.Position < 0 Then
                    ' The table row is picked by the binding source's Position, which matches
                    ' table order only while that source is neither sorted nor filtered.
                    myIDDocNum = myDataSetDocNumUsed.Tables(0).Rows(myBindingSourceDocNumUsed.Position)("iddoc_num")
                End If
            End If
            ' Clearing first makes Tables(0) the freshly filled "tran" table rather than one left
            ' from an earlier fill.
            myDataSetTran.Tables.Clear()

            myAdapterTran.SelectCommand.Parameters("@idproject").Value = CInt(ProjectID)
            myAdapterTran.SelectCommand.Parameters("@iddoc_type").Value = CInt(DocType_ID)
            myAdapterTran.SelectCommand.Parameters("@iddoc_num").Value = myIDDocNum
            myAdapterTran.Fill(myDataSetTran, "tran")
            myBindingSourceTran.DataSource = myDataSetTran.Tables(0)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the detail rows of one transaction and rebinds the grid and its navigator to the
    ''' refilled table.
    ''' </summary>
    Private Sub FillData_TranDet(ByVal id As Integer)
        Try
            myDataSetTranDet.Tables.Clear()
            myAdapterTranDet.SelectCommand.Parameters("@idtran").Value = id
            myAdapterTranDet.Fill(myDataSetTranDet, "trandet")

            myBindingSourceTranDet.DataSource = myDataSetTranDet.Tables(0)
            Me.dgvTranDet.DataSource = myBindingSourceTranDet
            Me.BindingNavigator_TranDet.BindingSource = myBindingSourceTranDet

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same clear, fill and rebind sequence as the detail grid, for the check rows of one
    ''' transaction.
    ''' </summary>
    Private Sub FillData_Check(ByVal id As Integer)
        Try
            myDataSetCheck.Tables.Clear()
            myAdapterCheck.SelectCommand.Parameters("@idtran").Value = id
            myAdapterCheck.Fill(myDataSetCheck, "check")

            myBindingSourceCheck.DataSource = myDataSetCheck.Tables(0)
            Me.dgvCheck.DataSource = myBindingSourceCheck
            Me.BindingNavigator_Check.BindingSource = myBindingSourceCheck

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Has no grid; only TextBoxExplanation shows this data, through myBindingSourceExp.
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
    Private Sub FillData_Users()
        Try
            myDataSetUsers.Tables.Clear()
            ' The users adapter takes no parameters, so every row its query returns is loaded.
            myAdapterUsers.Fill(myDataSetUsers, "Users")

            myBindingSourceUsers.DataSource = myDataSetUsers.Tables(0)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub FillData_DocNumUsed()
        Try
            myDataSetDocNumUsed.Tables.Clear()
            myAdapterDocNumUsed.SelectCommand.Parameters("@idproject").Value = ProjectID
            ' Document type goes as NULL while @used is True, so the query is asked for used
            ' numbers with no type given.
            myAdapterDocNumUsed.SelectCommand.Parameters("@iddoc_type").Value = System.DBNull.Value
            myAdapterDocNumUsed.SelectCommand.Parameters("@used").Value = True
            myAdapterDocNumUsed.Fill(myDataSetDocNumUsed, "doc_num")

            myBindingSourceDocNumUsed.DataSource = myDataSetDocNumUsed.Tables(0)
            Me.BindingNavigator_Tran.BindingSource = myBindingSourceDocNumUsed
            ' Starts navigation on the last row in the order the adapter returned, which selects
            ' the transaction FillData_Tran loads first.
            myBindingSourceDocNumUsed.MoveLast()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
