' Runs a cash collection entry form. On load it reads the user's add right and the default
' collector. Once the form is shown it creates the data adapters, loads the used document numbers
' and binds the header controls to their binding sources. The binding source for used document
' numbers drives navigation. FillData_Tran reads the iddoc_num at that source's current position
' to choose the transaction header. The detail, check and explanation loaders each refill their
' own dataset for a given transaction id. Keyboard shortcuts post, cancel, print, search, add
' documents or lines, and move focus.
Partial Public Class frmTranCashCollection3
    Inherits System.Windows.Forms.Form

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmTranCashCollection_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        CheckforChanges()
    End Sub

    Private Sub frmTranCashCollection_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Add
                ' With no collector set, a new document is added only when the user may pick a
                ' collector and confirms one in the dialog. Otherwise the Add key does nothing.
                If CollectorID <= 0 Then 'only get collector from form if no collector selected.
                    If gbAdminStatus = True Or Collector_Change = True Then
                        Dim ReturnValue As DialogResult
                        ReturnValue = fSelectCollector.ShowDialog()
                        If ReturnValue = Windows.Forms.DialogResult.OK Then
                            TextBoxCollectorSetting.Text = fSelectCollector.collector_name_return
                            ' The chosen collector is stored before StartingNumber and
                            ' AddNewDocument run, so both calls see the new CollectorID.
                            CollectorID = fSelectCollector.idcollector_return

                            Call StartingNumber()

                            Call AddNewDocument()

                        End If
                    End If
                Else
                    Call AddNewDocument()
                End If
            Case Keys.F1
                Call F1Help()
            Case Keys.F3
                Call Item_Explanation()
            Case Keys.F4
                ' The total is formatted with two decimals, a leading zero and parentheses for
                ' negatives. For example, 0.5 shows as 0.50 and -12 shows as (12.00).
                TextBoxTotalCollection.Text = FormatNumber(TotalCollection, 2, TriState.True, TriState.True, TriState.UseDefault)
            Case Keys.F5
                PostTran()
                ComboBoxOtherCash.Focus()
            Case Keys.F6
                CancelTran()
            Case Keys.F8
                ButtonCustomPrint.PerformClick()
            Case Keys.Divide
                ButtonSearch.PerformClick()
            ' Tab cycles focus through the detail grid, the check grid and the explanation button,
            ' then back to the detail grid. SuppressKeyPress stops the key from also reaching the
            ' focused control.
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
                AddTrandetItem()
                dgvTranDet.Focus()

        End Select

        ' Modifiers is compared for equality, so extra modifiers such as Ctrl+Shift+Down do not
        ' match.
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

        If e.KeyCode = Keys.D AndAlso e.Modifiers = Keys.Control Then
            DateTimePickerDocDate.Focus()
        End If

        If e.KeyCode = Keys.T AndAlso e.Modifiers = Keys.Control Then
            dgvTranDet.Focus()
        End If


    End Sub

    Private Sub frmTranCashCollection_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The document number id box is drawn transparent but still holds the bound iddoc_num
        ' value.
        TextBoxDocNumID.ForeColor = Color.Transparent
        ' AddRight is read once per load for the current user and this transaction name.
        AddRight = GetAddRight(gsUserID, "TRANSACTION-CASH COLLECTION")

        ' The new COLLECTOR_INFO is replaced at once by Get_Collector's result. A CollectorID of
        ' zero or less later makes the Add key offer the collector dialog.
        Dim colInfo As COLLECTOR_INFO = New COLLECTOR_INFO
        colInfo = Get_Collector()
        CollectorID = colInfo.idcollector
        TextBoxCollectorSetting.Text = colInfo.collector_name

        ' Collector_Change, together with gbAdminStatus, decides whether the collector dialog may
        ' be shown.
        Collector_Change = Get_CollectorChange()


        Call FillData_OtherCash()
    End Sub

    Private Sub frmTranCashCollection_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            ' DoEvents lets pending messages such as painting run before the database work starts.
            Application.DoEvents()

            DocType_ID = GetDocTypeID("CASH COLLECTION")

            ' The adapters exist only after this point, so every FillData method depends on Shown
            ' having run first.
            myAdapterTran = CreateAdapterCommands_Tran()
            myAdapterTranDet = CreateAdapterCommands_TranDet()
            myAdapterCheck = CreateAdapterCommands_Check()
            myAdapterExp = CreateAdapterCommands_Explanation()
            myAdapterUsers = CreateAdapterCommands_Users()
            myAdapterDocNumUsed = CreateAdapterCommands_DocNum()

            ' Used document numbers are loaded before RefreshData so that their final position,
            ' the last row, is in place for FillData_Tran.
            FillData_DocNumUsed()

            Call RefreshData()

            ' Each binding is added once here. Adding a second binding for the same property of a
            ' control raises an exception.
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
            ' Any failure shows its message and skips the remaining setup steps. Finally still
            ' restores the cursor.
            MsgBox(ex.Message)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub FillData_Tran()
        Try
            Dim DocNumID As String = Nothing
            ' When there are no used document numbers or no current position, DocNumID stays
            ' Nothing and is passed as the parameter as it is.
            If myDataSetDocNumUsed.Tables(0).Rows.Count > 0 AndAlso myBindingSourceDocNumUsed.Position >= 0 Then
                DocNumID = myDataSetDocNumUsed.Tables(0).Rows(myBindingSourceDocNumUsed.Position).Item("iddoc_num")
            End If

            ' Clearing the tables lets Fill create a fresh "tran" table at index 0, which the
            ' binding source then takes.
            myDataSetTran.Tables.Clear()
            myAdapterTran.SelectCommand.Parameters("@idproject").Value = CInt(ProjectID)
            myAdapterTran.SelectCommand.Parameters("@iddoc_type").Value = CInt(DocType_ID)
            myAdapterTran.SelectCommand.Parameters("@iddoc_num").Value = DocNumID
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
    ''' Only the binding source is reset here. TextBoxExplanation follows it through the binding
    ''' added in Shown.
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
    ''' The users query takes no parameters and reloads the whole set each time.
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

            myAdapterDocNumUsed.SelectCommand.Parameters("@idproject").Value = ProjectID
            ' @iddoc_type is DBNull here, while FillData_Tran passes DocType_ID. @used is set to
            ' True.
            myAdapterDocNumUsed.SelectCommand.Parameters("@iddoc_type").Value = System.DBNull.Value
            myAdapterDocNumUsed.SelectCommand.Parameters("@used").Value = True

            myAdapterDocNumUsed.Fill(myDataSetDocNumUsed, "doc_num")
            myBindingSourceDocNumUsed.DataSource = myDataSetDocNumUsed.Tables(0)

            ' The transaction navigator is bound to the document number source, so navigating
            ' steps through used document numbers.
            BindingNavigator_Tran.BindingSource = myBindingSourceDocNumUsed

            ' MoveLast puts the position on the last row returned, which FillData_Tran then reads.
            myBindingSourceDocNumUsed.MoveLast()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
