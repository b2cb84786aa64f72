' Moves transaction detail lines of one chosen document from one gl4 account to another. The user
' picks the document and a "find" account through selector dialogs, and Show loads the matching
' trandet rows into the grid through an adapter that is built once the form is shown. Process
' writes the "replace" account id into every loaded row and saves them all with one adapter
' Update. Show and Process share one data set, so Show must run before Process, and the ids picked
' before Show decide which rows change.
Imports MySql.Data.MySqlClient
Public Class BasicFormProcessing
    'Processing will replace existing gl4 to another gl4
    'For example - Replace interest rates
    Dim myAdapterTrandet As New MySqlDataAdapter
    Dim myDataSetTrandet As New DataSet
    Dim myBindingSourceTrandet As New BindingSource
    Dim AddRight As Boolean = False
    ''' <summary>
    ''' One selector instance for the whole form; ButtonORNumber_Click sets its iddoc_type_pass
    ''' before each ShowDialog.
    ''' </summary>
    Dim fSelectDocumentUsed As New frmSelectDocumentUsed
    ''' <summary>
    ''' The same GL selector serves both the find and the replace buttons; only the field its result
    ''' goes to differs.
    ''' </summary>
    Dim fSelectGL As New frmSelectGL
    Dim DocType_ID As String = ""
    Dim IDDoc_num As String = ""
    Dim idgl4_FindInterest As String = ""
    ''' <summary>
    ''' Filled by ButtonSelectInterest_Click and written into every loaded row by
    ''' ButtonProcess_Click.
    ''' </summary>
    Dim idgl4_ReplaceInterest As String = ""
    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmBillingChangeInterest_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        AddRight = GetAddRight(gsUserID, "TRANSACTION-BILLING")
        ' This document type id is passed to the document selector as iddoc_type_pass.
        DocType_ID = GetDocTypeID("CASH COLLECTION")
    End Sub
    Private Sub BasicForm_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Try
            ' Lets the form finish painting before the adapter is built.
            Application.DoEvents()
            myAdapterTrandet = CreateAdapterCommands_TranDet_BillingChangeInterest()
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        End Try
    End Sub
    Private Sub FillData()
        Try
            ' Drops the previous result, so Tables(0) below and in ButtonProcess_Click is always
            ' the table from this latest Fill.
            myDataSetTrandet.Tables.Clear()
            ' Parameters are looked up by name, so these names must match those added in
            ' CreateAdapterCommands_TranDet_BillingChangeInterest.
            myAdapterTrandet.SelectCommand.Parameters("@iddoc_num").Value = IDDoc_num 'from ButtonOrNumber_Click
            myAdapterTrandet.SelectCommand.Parameters("@idgl4").Value = idgl4_FindInterest 'from ButtonFindInterest_Click
            myAdapterTrandet.Fill(myDataSetTrandet, 0)
            myBindingSourceTrandet.DataSource = myDataSetTrandet.Tables(0)
            DataGridView1.DataSource = myBindingSourceTrandet
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub ButtonORNumber_Click(sender As System.Object, e As System.EventArgs) Handles ButtonORNumber.Click
        Try
            fSelectDocumentUsed.iddoc_type_pass = DocType_ID
            ' The picked values are kept only on OK; on Cancel the previous document stays in
            ' place.
            If fSelectDocumentUsed.ShowDialog() = DialogResult.OK Then
                IDDoc_num = fSelectDocumentUsed.iddoc_num_return
                TextBoxOrNumber.Text = fSelectDocumentUsed.doc_num_return
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        End Try
    End Sub
    Private Sub ButtonFindInterest_Click(sender As System.Object, e As System.EventArgs) Handles ButtonFindInterest.Click
        Try
            If fSelectGL.ShowDialog() = DialogResult.OK Then
                idgl4_FindInterest = fSelectGL.Idgl4_return
                TextBoxFindInterest.Text = fSelectGL.gl4_name_return
                TextBoxFindInterestCode.Text = fSelectGL.gl4_code_return
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        End Try
    End Sub

    Private Sub ButtonSelectInterest_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSelectInterest.Click
        Try
            If fSelectGL.ShowDialog() = DialogResult.OK Then
                idgl4_ReplaceInterest = fSelectGL.Idgl4_return
                TextBoxReplaceInterest.Text = fSelectGL.gl4_name_return
                TextBoxReplaceInterestCode.Text = fSelectGL.gl4_code_return
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        End Try
    End Sub
    Private Sub ButtonProcess_Click(sender As System.Object, e As System.EventArgs) Handles ButtonProcess.Click
        Try 'All code in try/catch
            ' DefaultButton2 makes No the default button. Exit Sub still runs the Finally block,
            ' which resets the panel and cursor.
            If MsgBox("Processing. Continue?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, Text) = MsgBoxResult.No Then
                Exit Sub
            End If
            Cursor = Cursors.WaitCursor
            TableLayoutPanel1.Enabled = False
            Dim start_date As Date = GetServerDate()
            Dim cnt As Integer = 0
            Dim totalrows As Integer = 0
            ProgressBar1.Value = 0
            Dim i As Integer
            ' Unbinding the grid keeps it from redrawing on every row change. It stays empty after
            ' processing until Show is clicked again.
            DataGridView1.DataSource = Nothing
            Application.DoEvents()
            ' If Show has never been clicked, the data set has no table and the exception ends in
            ' the Catch message.
            With myDataSetTrandet.Tables(0)
                If .Rows.Count > 0 Then
                    totalrows = .Rows.Count
                    For i = 0 To .Rows.Count - 1  'BEGIN PROCESSING
                        ' This only changes the in-memory row; nothing reaches the database until
                        ' Update below.
                        .Rows(i).Item("idgl4") = idgl4_ReplaceInterest  'REPLACE
                        cnt += 1
                        ' The division is done in floating point before scaling, e.g. 1 of 3 rows
                        ' gives 33.33, stored as 33; the last row always gives 100.
                        ProgressBar1.Value = (cnt / totalrows) * 100
                        ' Elapsed time is measured on the server clock, which means one server
                        ' call for each row.
                        Dim end_date As Date = GetServerDate()
                        Dim dur As System.TimeSpan = end_date - start_date
                        lblStatus.Text = ProgressBar1.Value & "% " & dur.ToString
                        Application.DoEvents()
                    Next 'END PROCESSING
                    lblStatus.Text = "Saving..."
                    Application.DoEvents()
                    ' Sends the adapter's UpdateCommand for each changed row, taking @idgl4 and
                    ' @idtrandet from the row's idgl4 and idtrandet columns.
                    myAdapterTrandet.Update(myDataSetTrandet.Tables(0))
                    Dim end_date_final As Date = GetServerDate()
                    Dim dur_final As System.TimeSpan = end_date_final - start_date
                    lblStatus.Text = "Done. Duration=" & dur_final.ToString
                    Application.DoEvents()
                End If
            End With
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        Finally
            ' Runs on success, error or cancel, so the controls are never left disabled.
            TableLayoutPanel1.Enabled = True
            Cursor = Cursors.Default
        End Try
    End Sub
    
    Private Sub ButtonShow_Click(sender As System.Object, e As System.EventArgs) Handles ButtonShow.Click
        FillData()
    End Sub

    ''' <summary>
    ''' Builds the adapter that FillData and ButtonProcess_Click use. The select keeps a trandet row
    ''' only when its transaction has the chosen document number, its linked loan has
    ''' diminishing='1', and its gl4 equals the find account. Because these WHERE tests are on
    ''' joined tables, rows with no matching tran, loan or gl4 are dropped even though the joins are
    ''' left joins.
    ''' </summary>
    Private Function CreateAdapterCommands_TranDet_BillingChangeInterest() As MySqlDataAdapter
        CreateAdapterCommands_TranDet_BillingChangeInterest = New MySqlDataAdapter

        'SelectCommand
        CreateAdapterCommands_TranDet_BillingChangeInterest.SelectCommand = New MySqlCommand("select td.idtrandet, d.doc_num, tl.idloan, l.diminishing, td.idgl4, g.short_name, g.gl4_code " & _
                                                                                              "from trandet td left join tran t on td.idtran=t.idtran left join doc_num d on t.iddoc_num=d.iddoc_num " & _
                                                                                              "left join trandet_loan tl on td.idtrandet=tl.idtrandet left join loan l on tl.idloan=l.idloan " & _
                                                                                              "left join gl4 g on td.idgl4=g.idgl4 where t.iddoc_num=@iddoc_num and l.diminishing='1' and g.idgl4=@idgl4", myConn)
        CreateAdapterCommands_TranDet_BillingChangeInterest.SelectCommand.Parameters.Add("@iddoc_num", MySqlDbType.Int16, 2, "iddoc_num")
        CreateAdapterCommands_TranDet_BillingChangeInterest.SelectCommand.Parameters.Add("@idgl4", MySqlDbType.Int16, 2, "idgl4")
        'UpdateCommand
        CreateAdapterCommands_TranDet_BillingChangeInterest.UpdateCommand = New MySqlCommand("UPDATE trandet SET idgl4=@idgl4 WHERE idtrandet=@idtrandet", myConn)
        CreateAdapterCommands_TranDet_BillingChangeInterest.UpdateCommand.Parameters.Add("@idtrandet", MySqlDbType.Int16, 2, "idtrandet")
        CreateAdapterCommands_TranDet_BillingChangeInterest.UpdateCommand.Parameters.Add("@idgl4", MySqlDbType.Int16, 2, "idgl4")
    End Function

    ''' <summary>
    ''' Builds an adapter with the same select and update text and the same parameters as the
    ''' function above.
    ''' </summary>
    Private Function CreateAdapterCommands_TranDet_BillingChangeInterest_Billing() As MySqlDataAdapter
        CreateAdapterCommands_TranDet_BillingChangeInterest_Billing = New MySqlDataAdapter
        'SelectCommand
        CreateAdapterCommands_TranDet_BillingChangeInterest_Billing.SelectCommand = New MySqlCommand("select td.idtrandet, d.doc_num, tl.idloan, l.diminishing, td.idgl4, g.short_name, g.gl4_code " & _
                                                                                              "from trandet td left join tran t on td.idtran=t.idtran left join doc_num d on t.iddoc_num=d.iddoc_num " & _
                                                                                              "left join trandet_loan tl on td.idtrandet=tl.idtrandet left join loan l on tl.idloan=l.idloan " & _
                                                                                              "left join gl4 g on td.idgl4=g.idgl4 where t.iddoc_num=@iddoc_num and l.diminishing='1' and g.idgl4=@idgl4", myConn)
        CreateAdapterCommands_TranDet_BillingChangeInterest_Billing.SelectCommand.Parameters.Add("@iddoc_num", MySqlDbType.Int16, 2, "iddoc_num")
        CreateAdapterCommands_TranDet_BillingChangeInterest_Billing.SelectCommand.Parameters.Add("@idgl4", MySqlDbType.Int16, 2, "idgl4")
        'UpdateCommand
        CreateAdapterCommands_TranDet_BillingChangeInterest_Billing.UpdateCommand = New MySqlCommand("UPDATE trandet SET idgl4=@idgl4 WHERE idtrandet=@idtrandet", myConn)
        CreateAdapterCommands_TranDet_BillingChangeInterest_Billing.UpdateCommand.Parameters.Add("@idtrandet", MySqlDbType.Int16, 2, "idtrandet")
        CreateAdapterCommands_TranDet_BillingChangeInterest_Billing.UpdateCommand.Parameters.Add("@idgl4", MySqlDbType.Int16, 2, "idgl4")

    End Function
    
End Class
