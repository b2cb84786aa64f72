' Handles the cash collection form's opening, closing and keyboard shortcuts, and loads its data
' from MySQL through data adapters into datasets and binding sources. Load reads the user's add
' right and the default collector. Shown builds every adapter, fills the used document-number
' list, refreshes, and binds the header controls. FillData_Tran takes its document-number id from
' the current position of the document-number binding source, so FillData_DocNumUsed has to run
' before it; the detail, check and explanation fills each take a transaction id. Each fill clears
' its dataset's tables before refilling and shows any error in a message box instead of rethrowing
' it.
Imports MySql.Data.MySqlClient
Partial Public Class frmTranCashCollection
    Inherits System.Windows.Forms.Form

    '***********TRANSACTION RECORDS********************************************************************************************

    '-***********TRANSACTION DETAILS*****************************************************************************************

    '***********EXPLANATION*****************************************************************************************

    '***********USERS*****************************************************************************************

    '***********DOCNUM used*****************************************************************************************

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmTranCashCollection_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Every close, whether from btnClose or any other path, runs CheckforChanges before the
        ' form goes away.
        CheckforChanges()
    End Sub

    Private Sub frmTranCashCollection_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Add
                ' A collector id of zero or less means none is set; keypad plus then opens the
                ' selector only for admins or when Collector_Change allows it, and only an OK
                ' result sets the collector, the starting number and a new document. With a
                ' collector already set it adds the document at once.
                If CollectorID <= 0 Then
                    If gbAdminStatus = True Or Collector_Change = True Then
                        If fSelectCollector.ShowDialog() = DialogResult.OK Then
                            TextBoxCollectorSetting.Text = fSelectCollector.collector_name_return
                            CollectorID = (fSelectCollector.idcollector_return)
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
                ' Two decimals with a leading zero and digit grouping, so 1234.5 shows as
                ' "1,234.50" under a comma-grouping culture.
                TextBoxTotalCollection.Text = FormatNumber(TotalCollection, 2, TriState.True, TriState.True)
            Case Keys.F5
                PostTran()
            Case Keys.F6
                CancelTran()

            Case Keys.F8
                Me.ButtonCustomPrint.PerformClick()
            Case Keys.Divide
                Me.ButtonSearch.PerformClick()
            ' Tab cycles focus from the detail grid to the check grid, then to the explanation
            ' button, then back. SuppressKeyPress stops the normal Tab move from shifting focus a
            ' second time; from any other control the key is just swallowed.
            Case Keys.Tab
                If dgvTranDet.Focused = True Then
                    dgvCheck.Focus()
                ElseIf dgvCheck.Focused = True Then
                    btnAddExp.Focus()
                ElseIf btnAddExp.Focused = True Then
                    dgvTranDet.Focus()
                End If
                e.SuppressKeyPress = True
            Case Keys.F11
                DateTimePickerDocDate.Focus()
            Case Keys.F12
                AddTrandetItem()
                dgvTranDet.Focus()
            Case Keys.F2
                ButtonStartingNumber.PerformClick()
            Case Keys.F7
                ButtonSetDate.PerformClick()
        End Select

        ' These checks run after the Select Case and need an exact modifier match, so Ctrl+Shift+S
        ' does not save.
        If e.KeyCode = Keys.S And e.Modifiers = Keys.Control Then btnSave.PerformClick()
        If e.KeyCode = Keys.N And e.Modifiers = Keys.Control Then AddNewDocument()
        ' KeyCode ignores modifiers, so Alt+F2 also hit the F2 case above and clicked
        ' ButtonStartingNumber before ShortCutKeys runs.
        If e.KeyCode = Keys.F2 And e.Modifiers = Keys.Alt Then ShortCutKeys()
        If e.KeyCode = Keys.F2 And e.Modifiers = Keys.Shift Then
            With dgvTranDet
            End With
        End If
        If e.KeyCode = Keys.F3 And e.Modifiers = Keys.Shift Then
            With dgvTranDet
            End With
        End If
        If e.KeyCode = Keys.F4 And e.Modifiers = Keys.Shift Then
            With dgvTranDet
            End With
        End If
        If e.KeyCode = Keys.F7 And e.Modifiers = Keys.Shift Then
            With dgvTranDet
            End With
        End If
        If e.KeyCode = Keys.T And e.Modifiers = Keys.Control Then dgvTranDet.Focus()
        If e.KeyCode = Keys.G And e.Modifiers = Keys.Control Then UpdateGL_Only()

        If e.KeyCode = Keys.K And e.Modifiers = Keys.Control Then AddCheckItem()
    End Sub

    Private Sub frmTranCashCollection_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The right is looked up by user id and this form's transaction name.
        AddRight = GetAddRight(gsUserID, "TRANSACTION-CASH COLLECTION")
        Dim myCollector As COLLECTOR_INFO
        myCollector = New COLLECTOR_INFO
        ' Get_Collector's result replaces the instance created just above.
        myCollector = Get_Collector()
        CollectorID = myCollector.idcollector
        TextBoxCollectorSetting.Text = myCollector.collector_name
        ' Collector_Change is what lets a non-admin pick a collector with keypad plus when none is
        ' set.
        Collector_Change = Get_CollectorChange()
        FillData_OtherCash()
        ButtonStartingNumber.Select()
    End Sub

    Private Sub frmTranCashCollection_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            ' DoEvents lets the form finish painting before the slower adapter setup and fills.
            Application.DoEvents()

            DocType_ID = GetDocTypeID("CASH COLLECTION")
            '***********TRANSACTION RECORDS********************************************************************************************
            myAdapterTran = CreateAdapterCommands_Tran()
            myAdapterTranDet = CreateAdapterCommands_TranDet()
            ' The timeout is in seconds, so 600 gives the header and detail selects ten minutes
            ' each.
            myAdapterTran.SelectCommand.CommandTimeout = 600 'SET TIMEOUT 10 MINUTES
            myAdapterTranDet.SelectCommand.CommandTimeout = 600 'SET TIMEOUT 10 MINUTES

            myAdapterCheck = CreateAdapterCommands_Check()

            myAdapterExp = CreateAdapterCommands_Explanation()

            '***********USERS*****************************************************************************************
            myAdapterUsers = CreateAdapterCommands_Users()

            '***********DOCNUM used*****************************************************************************************
            myAdapterDocNumUsed = CreateAdapterCommands_DocNum()

            ' FillData_Tran reads the current document-number row, so this list is filled first;
            ' the fill also moves to its last entry.
            FillData_DocNumUsed()

            RefreshData()
            ' The system date is set before the doc_date binding below is added.
            DateTimePickerDocDate.Value = gsSystemDate

            ' Only the document-number id box follows the document-number source. The header
            ' fields follow the transaction source, and the explanation follows its own source.
            TextBoxDocNumID.DataBindings.Add("Text", myBindingSourceDocNumUsed, "iddoc_num")
            TextBoxDocNum.DataBindings.Add("Text", myBindingSourceTran, "doc_num")
            TextBoxDocType.DataBindings.Add("Text", myBindingSourceTran, "doc_type")
            DateTimePickerDocDate.DataBindings.Add("Value", myBindingSourceTran, "doc_date")
            CheckBoxPosted.DataBindings.Add("Checked", myBindingSourceTran, "posted")
            CheckBoxCancelled.DataBindings.Add("Checked", myBindingSourceTran, "cancelled")

            TextBoxCollector.DataBindings.Add("Text", myBindingSourceTran, "col_name")

            CheckBoxSummary.DataBindings.Add("Checked", myBindingSourceTran, "summary")
            TextBoxUser.DataBindings.Add("Text", myBindingSourceTran, "user_name")
            TextBoxExplanation.DataBindings.Add("Text", myBindingSourceExp, "explanation")

            TextBoxDateCreated.DataBindings.Add("Text", myBindingSourceTran, "date_created")
            TextBoxLastUpdate.DataBindings.Add("Text", myBindingSourceTran, "last_update")

            UpdateReadOnlyStatus()

            ButtonStartingNumber.Focus()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' The cursor is reset even when setup fails partway.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub FillData_Tran()
        Try
            Dim doc_num_id As String = Nothing
            ' doc_num_id stays Nothing when the list is empty or the source has no position, and
            ' that value is still sent as the parameter.
            If myDataSetDocNumUsed.Tables(0).Rows.Count > 0 Then
                If myBindingSourceDocNumUsed.Position >= 0 Then
                    ' The binding-source position is used directly as a table row index, which
                    ' only matches while the source is not sorted or filtered.
                    doc_num_id = myDataSetDocNumUsed.Tables(0).Rows(myBindingSourceDocNumUsed.Position).Item("iddoc_num")
                End If
            End If

            myDataSetTran.Tables.Clear()

            ' ProjectID and DocType_ID are converted with CInt, so a non-numeric value throws and
            ' is caught below.
            myAdapterTran.SelectCommand.Parameters("@idproject").Value = CInt(ProjectID)
            myAdapterTran.SelectCommand.Parameters("@iddoc_type").Value = CInt(DocType_ID)
            myAdapterTran.SelectCommand.Parameters("@iddoc_num").Value = doc_num_id
            myAdapterTran.Fill(myDataSetTran, "tran")
            myBindingSourceTran.DataSource = myDataSetTran.Tables(0)

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Each call replaces the table and rebinds the grid and navigator to the same binding source,
    ''' so the grid shows only the given transaction's lines.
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
    ''' This follows the same pattern as the detail fill, for the check rows of one transaction.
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
    ''' Only the binding source is updated here; TextBoxExplanation is already bound to it in Shown.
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
    ''' The users select takes no parameters, so the whole user list is loaded.
    ''' </summary>
    Private Sub FillData_Users()
        Try
            'get users
            myDataSetUsers.Tables.Clear()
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
            ' The document type is sent as a database null rather than DocType_ID, while used is
            ' set to True.
            myAdapterDocNumUsed.SelectCommand.Parameters("@iddoc_type").Value = System.DBNull.Value
            myAdapterDocNumUsed.SelectCommand.Parameters("@used").Value = True
            myAdapterDocNumUsed.Fill(myDataSetDocNumUsed, "doc_num")

            myBindingSourceDocNumUsed.DataSource = myDataSetDocNumUsed.Tables(0)
            ' The main navigator steps through document numbers, not transaction rows, so moving
            ' it changes the position that FillData_Tran reads.
            BindingNavigator_Tran.BindingSource = myBindingSourceDocNumUsed
            ' MoveLast makes the last document number current; on an empty table the position
            ' stays -1, which FillData_Tran checks for.
            myBindingSourceDocNumUsed.MoveLast()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
