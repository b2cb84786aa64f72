' Drives a cash disbursement entry form: it sets up the check grid, maps shortcut keys to actions,
' prepares data adapters and binds controls. When the form is shown, it creates every adapter,
' loads the list of used document numbers and adds the control bindings. The FillData_ methods
' each clear a dataset, set query parameters and refill it. Each then points a binding source at
' the new table. FillData_Tran takes its document number from the current position of the
' document-number binding source. Detail, check and explanation data are loaded by transaction id.
' The adapters are created only in Shown, so the fill methods rely on Shown having run first.
Partial Public Class frmTranCashDisbursementCash
    Inherits System.Windows.Forms.Form


#Region "Form"


    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmTranCashCollection_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close path, including the close started by btnClose.
        CheckforChanges()
    End Sub

    Private Sub frmTranCashCollection_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Several keys forward to buttons through PerformClick, so the matching click handlers run
        ' as if the button were pressed.
        Select Case e.KeyCode
            Case Keys.Add
                ' In VB, comparing a string to Nothing with = treats Nothing as an empty string,
                ' so an empty box also runs StartingNumber before AddNewDocument.
                If TextBoxStartingNumber.Text = Nothing Then
                    StartingNumber()
                    AddNewDocument()
                Else
                    AddNewDocument()
                End If
            Case Keys.F3
                Item_Explanation()
            Case Keys.F5
                PostTran()
            Case Keys.F6
                CancelTran()
            Case Keys.F8
                ButtonPrintDocCustom.PerformClick()
            Case Keys.F9
                UpdateLoanNewRelease()
            Case Keys.Divide
                ButtonSearch.PerformClick()
            Case Keys.F2
                ButtonStartingNumber.PerformClick()
            Case Keys.F7
                ButtonSetDate.PerformClick()
        End Select
    End Sub

    Private Sub frmTranCashCollection_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A calendar column bound to check_date is shown in place of the plain check_date column,
        ' which is hidden below and placed at display index 3.
        Dim cdc As New CalendarColumn
        With cdc
            .DataPropertyName = "check_date"
            .HeaderText = "Check Date"
            .Name = "date_calendar"
            .Width = 100
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .SortMode = DataGridViewColumnSortMode.NotSortable
        End With
        dgvCheck.Columns.Add(cdc)

        ' Each name must already exist in dgvCheck's columns; a missing name yields Nothing and
        ' the property set throws.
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

        ' Looks up the current user's right for this transaction type and stores it in the form's
        ' AddRight field.
        AddRight = GetAddRight(gsUserID, "TRANSACTION-CASH DISBURSEMENT")
    End Sub

    Private Sub frmTranCashCollection_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            ' Lets pending paint messages run so the form appears before the database work below.
            Application.DoEvents()
            DocType_ID = GetDocTypeID("CASH DISBURSEMENT-CASH")
            myAdapterTran = CreateAdapterCommands_Tran()
            myAdapterTranDet = CreateAdapterCommands_TranDet()
            myAdapterCheck = CreateAdapterCommands_Check_Out()
            myAdapterExp = CreateAdapterCommands_Explanation()
            myAdapterUsers = CreateAdapterCommands_Users()
            myAdapterDocNumUsed = CreateAdapterCommands_DocNum()
            ' The used document numbers are loaded first and left on the last row, before
            ' RefreshData runs.
            FillData_DocNumUsed()
            FillData_OtherCash()
            RefreshData()
            ' Set before the bindings are added, so the picker starts at the system date.
            DateTimePickerDocDate.Value = gsSystemDate

            'bindings 
            TextBoxDocNumID.DataBindings.Add("Text", myBindingSourceDocNumUsed, "iddoc_num")
            ' Binding sources keep their identity while their DataSource is swapped on each
            ' refill, so these bindings stay valid across reloads.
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

            UpdateReadOnlyStatus()
            Me.ButtonStartingNumber.Focus()
        Catch ex As Exception
            ' Any failure here skips the remaining steps, so the bindings may not be added.
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region


#Region "Transaction Methods"

    Private Sub FillData_Tran()
        Try
            Dim IDDocNumID As String = Nothing
            ' If the list is empty or has no current row, IDDocNumID stays Nothing.
            If myDataSetDocNumUsed.Tables(0).Rows.Count > 0 Then
                If myBindingSourceDocNumUsed.Position >= 0 Then
                    ' Uses the binding position as a row index into the table, so both must list
                    ' rows in the same order.
                    IDDocNumID = myDataSetDocNumUsed.Tables(0).Rows(myBindingSourceDocNumUsed.Position)("iddoc_num")
                End If
            End If

            ' Clearing first makes Tables(0) the freshly filled "tran" table rather than merging
            ' rows into the old one.
            myDataSetTran.Tables.Clear()
            ' CInt throws on a non-numeric ProjectID; the Catch below shows the message.
            myAdapterTran.SelectCommand.Parameters("@idproject").Value = CInt(ProjectID)
            myAdapterTran.SelectCommand.Parameters("@iddoc_type").Value = CInt(DocType_ID)
            myAdapterTran.SelectCommand.Parameters("@iddoc_num").Value = IDDocNumID
            myAdapterTran.Fill(myDataSetTran, "tran")
            myBindingSourceTran.DataSource = myDataSetTran.Tables(0)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub FillData_TranDet(ByVal id As Integer)
        Try
            myDataSetTranDet.Tables.Clear()
            ' Detail, check and explanation data are all keyed by the same transaction id.
            myAdapterTranDet.SelectCommand.Parameters("@idtran").Value = id
            myAdapterTranDet.Fill(myDataSetTranDet, "trandet")
            myBindingSourceTranDet.DataSource = myDataSetTranDet.Tables(0)
            ' The grid and navigator are reassigned on every fill so that they track the new
            ' table.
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
            ' This query takes no parameters and loads the whole result.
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
            ' The doc type is sent as a database null, and only the used flag is set.
            myAdapterDocNumUsed.SelectCommand.Parameters("@iddoc_type").Value = DBNull.Value
            myAdapterDocNumUsed.SelectCommand.Parameters("@used").Value = True
            myAdapterDocNumUsed.Fill(myDataSetDocNumUsed, "doc_num")
            myBindingSourceDocNumUsed.DataSource = myDataSetDocNumUsed.Tables(0)

            ' The transaction navigator moves through document numbers, so stepping it changes the
            ' position that FillData_Tran reads.
            BindingNavigator_Tran.BindingSource = myBindingSourceDocNumUsed
            ' Makes the last document number current; on an empty table the position stays -1.
            myBindingSourceDocNumUsed.MoveLast()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region

End Class
