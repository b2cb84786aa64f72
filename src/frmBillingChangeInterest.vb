' Lets the user replace one GL account with another on the detail rows of a chosen cash collection
' document and a chosen billing statement. Only rows linked to a loan whose diminishing flag is
' '1' are changed. The Shown handler builds one MySQL adapter for the trandet table and one for
' the trandet_billingdetail table. The two Show buttons fill a dataset from each, filtered by the
' picked document and the Find GL. ButtonProcess then writes the Replace GL row by row through
' each adapter's UpdateCommand. Process reads Tables(0) of both datasets, so both Show buttons
' must have been used first.
Imports MySql.Data.MySqlClient

Public Class frmBillingChangeInterest
    ''' <summary>
    ''' Adapter, dataset and binding source for cash collection rows from trandet. The adapter is
    ''' replaced at Shown by the one CreateAdapterCommands_TranDet_BillingChangeInterest builds.
    ''' </summary>
    Dim myAdapterTrandet As New MySqlDataAdapter
    Dim myDataSetTrandet As New DataSet
    Dim myBindingSourceTrandet As New BindingSource

    ''' <summary>
    ''' Same trio for billing statement rows from trandet_billingdetail, built at Shown by the
    ''' _Billing factory.
    ''' </summary>
    Dim myAdapterTrandetBilling As New MySqlDataAdapter
    Dim myDataSetTrandetBilling As New DataSet
    Dim myBindingSourceTrandetBilling As New BindingSource

    Dim AddRight As Boolean = False
    ''' <summary>
    ''' The document picker is shared by the OR and BL buttons, and each sets iddoc_type_pass before
    ''' showing it. The GL picker is likewise shared by the Find and Replace buttons.
    ''' </summary>
    Dim fSelectDocumentUsed As New frmSelectDocumentUsed
    Dim fSelectGL As New frmSelectGL

    ''' <summary>
    ''' DocType_ID is overwritten by whichever document button ran last. IDDoc_num filters the cash
    ''' collection query and IDDoc_num_Billing the billing query.
    ''' </summary>
    Dim DocType_ID As String = ""
    Dim IDDoc_num As String = ""
    Dim IDDoc_num_Billing As String = ""
    ''' <summary>
    ''' The Find GL filters both queries, and the Replace GL is the value written by ButtonProcess.
    ''' </summary>
    Dim idgl4_FindInterest As String = ""
    Dim idgl4_ReplaceInterest As String = ""

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmBillingChangeInterest_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        AddRight = GetAddRight(gsUserID, "TRANSACTION-BILLING")
        DocType_ID = GetDocTypeID("CASH COLLECTION")
    End Sub

    Private Sub BasicForm_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        Try
            Application.DoEvents()

            ' Adapters are built here rather than at field initialisation, because their commands
            ' need the shared myConn.
            myAdapterTrandet = CreateAdapterCommands_TranDet_BillingChangeInterest()
            myAdapterTrandetBilling = CreateAdapterCommands_TranDet_BillingChangeInterest_Billing()

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub FillData()
        Try
            ' Clearing the tables makes the fill build a fresh table, so rows from an earlier
            ' document or GL don't remain in Tables(0).
            myDataSetTrandet.Tables.Clear()
            myAdapterTrandet.SelectCommand.Parameters("@iddoc_num").Value = IDDoc_num
            myAdapterTrandet.SelectCommand.Parameters("@idgl4").Value = idgl4_FindInterest
            myAdapterTrandet.Fill(myDataSetTrandet, 0)

            myBindingSourceTrandet.DataSource = myDataSetTrandet.Tables(0)
            DataGridView1.DataSource = myBindingSourceTrandet
            ' Both fill methods bind DataGridView1, so the grid shows whichever set was filled
            ' last.
            BindingNavigator1.BindingSource = myBindingSourceTrandet
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FillData_Billing()
        Try
            myDataSetTrandetBilling.Tables.Clear()
            myAdapterTrandetBilling.SelectCommand.Parameters("@iddoc_num").Value = IDDoc_num_Billing
            ' The same Find GL used for cash collection rows also filters billing rows.
            myAdapterTrandetBilling.SelectCommand.Parameters("@idgl4").Value = idgl4_FindInterest
            myAdapterTrandetBilling.Fill(myDataSetTrandetBilling, 0)

            myBindingSourceTrandetBilling.DataSource = myDataSetTrandetBilling.Tables(0)
            DataGridView1.DataSource = myBindingSourceTrandetBilling
            BindingNavigator1.BindingSource = myBindingSourceTrandetBilling
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonORNumber_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonORNumber.Click
        Try
            ' Looked up again on each click because ButtonBLNumber leaves DocType_ID set to the
            ' billing statement type.
            DocType_ID = GetDocTypeID("CASH COLLECTION")
            fSelectDocumentUsed.iddoc_type_pass = DocType_ID
            If fSelectDocumentUsed.ShowDialog() = Windows.Forms.DialogResult.OK Then
                IDDoc_num = fSelectDocumentUsed.iddoc_num_return
                TextBoxOrNumber.Text = fSelectDocumentUsed.doc_num_return
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub ButtonFindInterest_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonFindInterest.Click
        Try
            If fSelectGL.ShowDialog() = Windows.Forms.DialogResult.OK Then
                idgl4_FindInterest = fSelectGL.Idgl4_return
                TextBoxFindInterest.Text = fSelectGL.gl4_name_return
                TextBoxFindInterestCode.Text = fSelectGL.gl4_code_return
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub ButtonSelectInterest_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonSelectInterest.Click
        Try
            If fSelectGL.ShowDialog() = Windows.Forms.DialogResult.OK Then
                idgl4_ReplaceInterest = fSelectGL.Idgl4_return
                TextBoxReplaceInterest.Text = fSelectGL.gl4_name_return
                TextBoxReplaceInterestCode.Text = fSelectGL.gl4_code_return
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub ButtonProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonProcess.Click
        Try
            ' Only the four text boxes are checked.
            If String.IsNullOrEmpty(TextBoxBLNumber.Text) = True Or String.IsNullOrEmpty(TextBoxOrNumber.Text) = True Or String.IsNullOrEmpty(TextBoxFindInterest.Text) = True Or String.IsNullOrEmpty(TextBoxReplaceInterest.Text) = True Then
                MsgBox("Please fill-up all parameters.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If

            If MsgBox("Processing. Continue?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = vbNo Then
                Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor
            TableLayoutPanel1.Enabled = False

            Dim StartTime, EndTime As Date
            Dim ts As TimeSpan

            ' EndTime holds the moment processing began and StartTime the current time, so ts is
            ' time elapsed since the start. Billing durations are therefore cumulative, including
            ' the cash collection phase.
            EndTime = GetServerDate()

            Dim oldCount As Integer = 0
            Dim rowCount As Integer = 0
            Dim ctr As Integer = 0
            ProgressBar1.Value = 0

            ' The grid and navigator are detached so the row edits below are not shown through
            ' them.
            DataGridView1.DataSource = Nothing
            BindingNavigator1.BindingSource = Nothing
            Application.DoEvents()

            With myDataSetTrandet.Tables(0)
                If .Rows.Count > 0 Then
                    rowCount = .Rows.Count

                    ' With the adapter's default behaviour, Update sends only rows that are
                    ' changed and not yet accepted. Each call therefore writes the single row just
                    ' edited, as its own UPDATE. This method opens no transaction.
                    For ctr = 0 To .Rows.Count - 1
                        .Rows(ctr).Item("idgl4") = idgl4_ReplaceInterest
                        myAdapterTrandet.Update(myDataSetTrandet.Tables(0))

                        oldCount += 1
                        ' The `/` operator is floating division, and the result is rounded on
                        ' assignment. With 3 rows the values are 33.33→33, 66.67→67 and 100.
                        ProgressBar1.Value = (oldCount / rowCount) * 100

                        StartTime = GetServerDate()
                        ts = StartTime - EndTime

                        lblStatus.Text = "Cash Collection... " & ProgressBar1.Value & "% " + ts.ToString
                        Application.DoEvents()
                    Next

                    StartTime = GetServerDate()
                    ts = StartTime - EndTime

                    lblStatus.Text = "Cash Collection Done. Duration=" + ts.ToString
                    Application.DoEvents()
                End If
            End With

            ' The counters and bar are reset so the billing phase reports its own percentage from
            ' zero.
            oldCount = 0
            rowCount = 0
            ProgressBar1.Value = 0
            With myDataSetTrandetBilling.Tables(0)
                If .Rows.Count > 0 Then
                    rowCount = .Rows.Count

                    ' Same per-row edit and update as the cash collection loop, but through the
                    ' billing adapter.
                    For ctr = 0 To .Rows.Count - 1
                        .Rows(ctr).Item("idgl4") = idgl4_ReplaceInterest
                        myAdapterTrandetBilling.Update(myDataSetTrandetBilling.Tables(0))

                        oldCount += 1
                        ProgressBar1.Value = (oldCount / rowCount) * 100

                        StartTime = GetServerDate()
                        ts = StartTime - EndTime

                        lblStatus.Text = "Billing... " & ProgressBar1.Value & "% " + ts.ToString
                        Application.DoEvents()
                    Next

                    StartTime = GetServerDate()
                    ts = StartTime - EndTime

                    lblStatus.Text = "Billing Done. Duration=" + ts.ToString
                    Application.DoEvents()
                End If
            End With
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        Finally
            ' Runs even after an exception, so the form is usable again. Rows already updated
            ' before the error keep their new GL.
            TableLayoutPanel1.Enabled = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub ButtonShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonShow.Click
        FillData()
    End Sub

    Private Function CreateAdapterCommands_TranDet_BillingChangeInterest() As MySqlDataAdapter
        CreateAdapterCommands_TranDet_BillingChangeInterest = New MySqlDataAdapter

        ' The WHERE tests on t, l and g discard rows where those left joins found nothing. Only
        ' trandet rows are returned that belong to the chosen document, reach a loan with
        ' diminishing '1' through trandet_loan, and currently carry the Find GL. The idtrandet and
        ' idgl4 columns returned here are what the UpdateCommand reads.
        CreateAdapterCommands_TranDet_BillingChangeInterest.SelectCommand = New MySqlCommand("select td.idtrandet, d.doc_num, l.diminishing, td.idgl4, g.short_name, g.gl4_code " & _
        "from trandet td " & _
        "left join tran t on td.idtran=t.idtran " & _
        "left join doc_num d on t.iddoc_num=d.iddoc_num " & _
        "left join trandet_loan tl on td.idtrandet=tl.idtrandet " & _
        "left join loan l on tl.idloan=l.idloan " & _
        "left join gl4 g on td.idgl4=g.idgl4 " & _
        "where t.iddoc_num=@iddoc_num and l.diminishing='1' and g.idgl4=@idgl4", myConn)
        ' The source columns on these select parameters play no part, since FillData sets the
        ' values directly.
        CreateAdapterCommands_TranDet_BillingChangeInterest.SelectCommand.Parameters.Add("@iddoc_num", MySqlDbType.Int16, 2, "iddoc_num")
        CreateAdapterCommands_TranDet_BillingChangeInterest.SelectCommand.Parameters.Add("@idgl4", MySqlDbType.Int16, 2, "idgl4")

        ' Keyed on idtrandet, so each changed row updates exactly its own trandet record. @idgl4
        ' takes the value ButtonProcess wrote into the row's idgl4 column.
        CreateAdapterCommands_TranDet_BillingChangeInterest.UpdateCommand = New MySqlCommand("UPDATE trandet SET idgl4=@idgl4 WHERE idtrandet=@idtrandet", myConn)
        CreateAdapterCommands_TranDet_BillingChangeInterest.UpdateCommand.Parameters.Add("@idtrandet", MySqlDbType.Int16, 2, "idtrandet")
        CreateAdapterCommands_TranDet_BillingChangeInterest.UpdateCommand.Parameters.Add("@idgl4", MySqlDbType.Int16, 2, "idgl4")
    End Function

    Private Function CreateAdapterCommands_TranDet_BillingChangeInterest_Billing() As MySqlDataAdapter
        CreateAdapterCommands_TranDet_BillingChangeInterest_Billing = New MySqlDataAdapter

        ' Same filter as the trandet query, but trandet_billingdetail carries idloan itself, so
        ' the loan is joined directly without trandet_loan.
        CreateAdapterCommands_TranDet_BillingChangeInterest_Billing.SelectCommand = New MySqlCommand("select td.idtrandet_billingdetail, d.doc_num, l.diminishing, td.idgl4, g.short_name, g.gl4_code " & _
        "from trandet_billingdetail td " & _
        "left join tran t on td.idtran=t.idtran " & _
        "left join doc_num d on t.iddoc_num=d.iddoc_num " & _
        "left join loan l on td.idloan=l.idloan " & _
        "left join gl4 g on td.idgl4=g.idgl4 " & _
        "where t.iddoc_num=@iddoc_num and l.diminishing='1' and g.idgl4=@idgl4", myConn)
        CreateAdapterCommands_TranDet_BillingChangeInterest_Billing.SelectCommand.Parameters.Add("@iddoc_num", MySqlDbType.Int16, 2, "iddoc_num")
        CreateAdapterCommands_TranDet_BillingChangeInterest_Billing.SelectCommand.Parameters.Add("@idgl4", MySqlDbType.Int16, 2, "idgl4")

        ' Keyed on idtrandet_billingdetail, the first column of the billing select, with @idgl4
        ' sourced from the edited idgl4 column.
        CreateAdapterCommands_TranDet_BillingChangeInterest_Billing.UpdateCommand = New MySqlCommand("UPDATE trandet_billingdetail SET idgl4=@idgl4 WHERE idtrandet_billingdetail=@idtrandet_billingdetail", myConn)
        CreateAdapterCommands_TranDet_BillingChangeInterest_Billing.UpdateCommand.Parameters.Add("@idtrandet_billingdetail", MySqlDbType.Int16, 2, "idtrandet_billingdetail")
        CreateAdapterCommands_TranDet_BillingChangeInterest_Billing.UpdateCommand.Parameters.Add("@idgl4", MySqlDbType.Int16, 2, "idgl4")
    End Function

    Private Sub ButtonShowBilling_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonShowBilling.Click
        FillData_Billing()
    End Sub

    Private Sub ButtonBLNumber_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonBLNumber.Click
        Try
            ' Switches the shared picker to billing statement documents, and the result goes to
            ' IDDoc_num_Billing rather than IDDoc_num.
            DocType_ID = GetDocTypeID("BILLING STATEMENT")
            fSelectDocumentUsed.iddoc_type_pass = DocType_ID
            If fSelectDocumentUsed.ShowDialog() = Windows.Forms.DialogResult.OK Then
                IDDoc_num_Billing = fSelectDocumentUsed.iddoc_num_return
                TextBoxBLNumber.Text = fSelectDocumentUsed.doc_num_return
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub
End Class
