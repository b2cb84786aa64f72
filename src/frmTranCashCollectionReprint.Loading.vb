' Runs a cash collection reprint form: it maps keyboard shortcuts to document actions, loads the
' user's collector and rights on Load, and on Shown builds the data adapters, fills the list of
' used document numbers and binds the header controls. Each FillData routine clears its dataset,
' sets the select parameters, fills a single table and points its binding source (and grid or
' navigator) at that table. The current position in the document-number list picks which
' transaction FillData_Tran loads. Adapters must exist before any fill, and the control bindings
' are added only once, after the first refresh.
Imports MySql.Data.MySqlClient

Partial Public Class frmTranCashCollectionReprint
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Close raises FormClosing, so CheckforChanges also runs when this button is used.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmTranCashCollection_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close path, including the window's close box and btnClose.
        Call CheckforChanges()
    End Sub

    ''' <summary>
    ''' A form-level KeyDown only receives keys typed into child controls when the form's KeyPreview
    ''' is enabled.
    ''' </summary>
    Private Sub frmTranCashCollection_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Add
                ' A CollectorID of zero or less means no collector is set. Adding a document then
                ' needs admin status or the collector-change right, plus a collector chosen in the
                ' dialog. StartingNumber runs after CollectorID is assigned and before
                ' AddNewDocument.
                If CollectorID <= 0 Then
                    If (gbAdminStatus = True Or Collector_Change = True) Then
                        If fSelectCollector.ShowDialog = Windows.Forms.DialogResult.OK Then
                            TextBoxCollectorSetting.Text = fSelectCollector.collector_name_return
                            CollectorID = fSelectCollector.idcollector_return
                            Call StartingNumber()
                            Call AddNewDocument()
                        End If
                    End If
                Else
                    ' A collector is already set, so the plus key adds a document directly.
                    Call AddNewDocument()
                End If

            Case Keys.F1
                Call F1Help()

            Case Keys.F3
                Call Item_Explanation()

            Case Keys.F4
                ' Shows the total with two decimals, a leading zero and parentheses for negatives.
                ' For example, -1234.5 becomes (1,234.50) when regional grouping uses commas.
                TextBoxTotalCollection.Text = FormatNumber(TotalCollection(), 2, TriState.True, TriState.True, TriState.UseDefault)

            Case Keys.F5
                Call PostTran()

            Case Keys.F6
                Call CancelTran()

            Case Keys.F8
                ButtonCustomPrint.PerformClick()

            Case Keys.Divide
                ButtonSearch.PerformClick()

            Case Keys.Tab

                ' Tab cycles detail grid, then check grid, then the add-explanation button, then
                ' back to the detail grid. The key is suppressed in every case, so Tab does not
                ' move focus from any other control.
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

        ' Modifiers is compared for equality, so Ctrl+Shift+S does not match.
        If (e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control) Then
            btnSave.PerformClick()
        End If

        If (e.KeyCode = Keys.N AndAlso e.Modifiers = Keys.Control) Then
            Call AddNewDocument()
        End If

        ' KeyCode excludes modifiers, so Alt+F2 has already matched the F2 case above and clicked
        ' ButtonStartingNumber before ShortCutKeys runs.
        If e.KeyCode = Keys.F2 AndAlso e.Modifiers = Keys.Alt Then
            Call ShortCutKeys()
        End If

        If e.KeyCode = Keys.F2 AndAlso e.Modifiers = Keys.Shift Then
            Dim x As DataGridView
            x = dgvTranDet
            x = Nothing
        End If

        If e.KeyCode = Keys.F3 AndAlso e.Modifiers = Keys.Shift Then
            Dim x As DataGridView
            x = dgvTranDet
            x = Nothing
        End If

        If e.KeyCode = Keys.F4 AndAlso e.Modifiers = Keys.Shift Then
            Dim x As DataGridView
            x = dgvTranDet
            x = Nothing
        End If

        If e.KeyCode = Keys.F7 AndAlso e.Modifiers = Keys.Shift Then
            Dim x As DataGridView
            x = dgvTranDet
            x = Nothing
        End If

        If (e.KeyCode = Keys.T AndAlso e.Modifiers = Keys.Control) Then
            dgvTranDet.Focus()
        End If

        If (e.KeyCode = Keys.G AndAlso e.Modifiers = Keys.Control) Then
            Call UpdateGL_Only()
        End If

        If (e.KeyCode = Keys.K AndAlso e.Modifiers = Keys.Control) Then
            Call AddCheckItem()
        End If
    End Sub

    Private Sub frmTranCashCollection_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Check_License_Key_ORReprint decides whether LimitString is overwritten here.
        If Check_License_Key_ORReprint() Then LimitString = ""

        ' AddRight is looked up per user for this module's name.
        AddRight = GetAddRight(gsUserID, "TRANSACTION-CASH COLLECTION")

        Dim uCollector As COLLECTOR_INFO
        uCollector = New COLLECTOR_INFO

        uCollector = Get_Collector()
        ' The plus-key handler reads this value to decide whether the collector dialog is needed.
        CollectorID = uCollector.idcollector
        TextBoxCollectorSetting.Text = uCollector.collector_name

        ' Lets users without admin status pick a collector in the plus-key handler.
        Collector_Change = Get_CollectorChange()

        Call FillData_OtherCash()
    End Sub

    ''' <summary>
    ''' Database setup waits for Shown so the form is already visible while data loads.
    ''' </summary>
    Private Sub frmTranCashCollection_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try

            ' Processes pending messages so the form finishes painting before the queries start.
            Application.DoEvents()

            ' FillData_Tran passes DocType_ID as a parameter, so it must be set before
            ' RefreshData.
            DocType_ID = GetDocTypeID("CASH COLLECTION")

            ' Every FillData routine uses these adapters, so they must be created before
            ' FillData_DocNumUsed and RefreshData.
            myAdapterTran = CreateAdapterCommands_Tran()
            myAdapterTranDet = CreateAdapterCommands_TranDet()
            myAdapterCheck = CreateAdapterCommands_Check()
            myAdapterExp = CreateAdapterCommands_Explanation()
            myAdapterUsers = CreateAdapterCommands_Users()
            myAdapterDocNumUsed = CreateAdapterCommands_DocNum()

            Call FillData_DocNumUsed()
            Call RefreshData()

            ' Set before binding. Once the date is bound to the current tran row, that row's
            ' doc_date is what the control shows.
            DateTimePickerDocDate.Value = gsSystemDate

            ' DataBindings.Add throws if the same property is bound twice, so this block must run
            ' only once. Later refills just swap each binding source's DataSource, and these
            ' bindings follow it.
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

            ' Runs after binding so the read-only state reflects the loaded row.
            Call UpdateReadOnlyStatus()

            ButtonStartingNumber.Focus()

        Catch ex As Exception
            ' Any failure in setup is shown as a message, and the Finally block still restores the
            ' cursor.
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#Region "Fill Data"
    ''' <summary>
    ''' Loads the transaction header for the document number under the doc-number list's current
    ''' position. If the list is empty or has no position, iddoc_num stays Nothing.
    ''' </summary>
    Private Sub FillData_Tran()
        Try
            Dim iddoc_num As String

            iddoc_num = Nothing
            If myDataSetDocNumUsed.Tables(0).Rows.Count > 0 Then
                If myBindingSourceDocNumUsed.Position >= 0 Then
                    ' Indexes the table's Rows by the binding source's position, which only lines
                    ' up while that binding source is unsorted and unfiltered.
                    iddoc_num = myDataSetDocNumUsed.Tables(0).Rows(myBindingSourceDocNumUsed.Position).Item("iddoc_num")
                End If
            End If

            ' Clearing first lets Fill create a fresh "tran" table, so Tables(0) below is always
            ' the new result.
            myDataSetTran.Tables.Clear()
            With myAdapterTran
                ' CInt throws for non-numeric values, and the Catch reports the error.
                .SelectCommand.Parameters("@idproject").Value = CInt(ProjectID)
                .SelectCommand.Parameters("@iddoc_type").Value = CInt(DocType_ID)
                .SelectCommand.Parameters("@iddoc_num").Value = iddoc_num
                .Fill(myDataSetTran, "tran")
            End With
            myBindingSourceTran.DataSource = myDataSetTran.Tables(0)

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Reloads detail rows for one transaction id and rebinds the grid and navigator on each call.
    ''' </summary>
    Private Sub FillData_TranDet(ByVal id As Integer)
        Try
            myDataSetTranDet.Tables.Clear()
            With myAdapterTranDet
                .SelectCommand.Parameters("@idtran").Value = id
                .Fill(myDataSetTranDet, "trandet")
            End With
            myBindingSourceTranDet.DataSource = myDataSetTranDet.Tables(0)
            dgvTranDet.DataSource = myBindingSourceTranDet
            BindingNavigator_TranDet.BindingSource = myBindingSourceTranDet
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as FillData_TranDet, for the check rows of one transaction.
    ''' </summary>
    Private Sub FillData_Check(ByVal id As Integer)
        Try
            myDataSetCheck.Tables.Clear()
            With myAdapterCheck
                .SelectCommand.Parameters("@idtran").Value = id
                .Fill(myDataSetCheck, "check")
            End With
            myBindingSourceCheck.DataSource = myDataSetCheck.Tables(0)
            dgvCheck.DataSource = myBindingSourceCheck
            BindingNavigator_Check.BindingSource = myBindingSourceCheck
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' TextBoxExplanation is bound through myBindingSourceExp, so replacing its DataSource here
    ''' refreshes that text box.
    ''' </summary>
    Private Sub FillData_Explanation(ByVal id As Integer)
        Try
            myDataSetExp.Tables.Clear()
            With myAdapterExp
                .SelectCommand.Parameters("@idtran").Value = id
                .Fill(myDataSetExp, "explanation")
            End With
            myBindingSourceExp.DataSource = myDataSetExp.Tables(0)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Has no parameters, so the whole user query result is loaded each time.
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

    Private Sub FillData_DocNumUsed()
        Try
            myDataSetDocNumUsed.Tables.Clear()
            With myAdapterDocNumUsed
                .SelectCommand.Parameters("@idproject").Value = ProjectID
                ' The doc type parameter is sent as DBNull rather than DocType_ID.
                .SelectCommand.Parameters("@iddoc_type").Value = DBNull.Value
                .SelectCommand.Parameters("@used").Value = True
                .Fill(myDataSetDocNumUsed, "doc_num")
            End With
            myBindingSourceDocNumUsed.DataSource = myDataSetDocNumUsed.Tables(0)
            ' The header navigator pages through document numbers, not transaction rows.
            BindingNavigator_Tran.BindingSource = myBindingSourceDocNumUsed

            ' Positions on the last number, which FillData_Tran then reads. With no rows the
            ' position is -1, and FillData_Tran sends Nothing for iddoc_num.
            myBindingSourceDocNumUsed.MoveLast()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


#End Region
End Class
