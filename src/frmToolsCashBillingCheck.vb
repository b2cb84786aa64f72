' Compares the payment lines of a billing statement with the credit lines of a cash collection
' document, matching them by position. The user picks each document through one shared selection
' dialog, which sets the document ids. Show loads the cash document's detail rows into the grid
' and the billing payments into a second dataset. Process walks the billing rows, writes payment
' minus credit into the grid's difference cell when they differ, then saves the cash table through
' its adapter. Adapters are built in Shown, Show needs them, and Process needs Show to have filled
' both tables.
Imports MySql.Data
Imports MySql.Data.MySqlClient
Public Class frmToolsCashBillingCheck

    ''' <summary>
    ''' Replaced in Shown by the adapter that carries the select command; Process also saves through
    ''' it.
    ''' </summary>
    Private myAdapterTrandet As New MySqlDataAdapter
    Private myDataSetTrandet As New DataSet
    ''' <summary>
    ''' Binds the cash detail table to DataGridView1, so grid row i is table row i.
    ''' </summary>
    Private myBindingSourceTrandet As New BindingSource


    ''' <summary>
    ''' Billing payments are only read and are never written back.
    ''' </summary>
    Private myAdapterTrandetBilling As New MySqlDataAdapter
    Private myDataSetTrandetBilling As New DataSet


    Dim AddRight As Boolean = False

    ''' <summary>
    ''' One dialog instance serves both document buttons; its type filter is set before each
    ''' showing.
    ''' </summary>
    Private fSelectDocumentUsed As New frmSelectDocumentUsed
    Private fSelectGL As New frmSelectGL

    Private DocType_ID As String = ""
    Private DocType_ID_BILLING As String = ""
    ''' <summary>
    ''' Empty until the user picks a document; FillData and FillData_Billing copy these into the
    ''' select parameters.
    ''' </summary>
    Private IDDoc_num As String = ""
    Private IDDoc_num_Billing As String = ""

    Private idgl4_FindInterest As String = ""
    Private idgl4_ReplaceInterest As String = ""

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmBillingChangeInterest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Document type ids are looked up by name once, before either selection button can pass
        ' them to the dialog.
        AddRight = GetAddRight(gsUserID, "TRANSACTION-BILLING")
        DocType_ID = GetDocTypeID("CASH COLLECTION")
        DocType_ID_BILLING = GetDocTypeID("BILLING STATEMENT")

    End Sub

    Private Sub BasicForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            ' Lets the form finish painting before the adapters are built.
            Application.DoEvents()
            myAdapterTrandet = CreateAdapterCommands_TranDet_OR()
            myAdapterTrandetBilling = CreateAdapterCommands_TranDet_BL()
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), 0 + MsgBoxStyle.Exclamation, Me.Text)
        End Try

    End Sub
    Private Sub FillData()
        Try
            ' Cleared first so that, after Fill, Tables(0) is the newly loaded table and not an
            ' earlier load.
            myDataSetTrandet.Tables.Clear()
            ' Set on every call, so choosing another document and pressing Show reloads the data
            ' for it.
            myAdapterTrandet.SelectCommand.Parameters("@iddoc_num").Value = IDDoc_num
            myAdapterTrandet.SelectCommand.Parameters("@iddoc_type").Value = DocType_ID
            myAdapterTrandet.Fill(myDataSetTrandet, 0)
            myBindingSourceTrandet.DataSource = myDataSetTrandet.Tables(0)
            DataGridView1.DataSource = myBindingSourceTrandet

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub FillData_Billing()
        Try
            myDataSetTrandetBilling.Tables.Clear()
            myAdapterTrandetBilling.SelectCommand.Parameters("@iddoc_num").Value = IDDoc_num_Billing
            myAdapterTrandetBilling.SelectCommand.Parameters("@iddoc_type").Value = DocType_ID_BILLING
            myAdapterTrandetBilling.Fill(myDataSetTrandetBilling, 0)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonORNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonORNumber.Click
        Try
            fSelectDocumentUsed.iddoc_type_pass = DocType_ID
            If fSelectDocumentUsed.ShowDialog = DialogResult.OK Then
                IDDoc_num = fSelectDocumentUsed.iddoc_num_return
                TextBoxOrNumber.Text = fSelectDocumentUsed.doc_num_return
            End If

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), 0 + MsgBoxStyle.Exclamation, Me.Text)
        End Try


    End Sub

    Private Sub ButtonProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonProcess.Click

        Try
            ' 4 + 48 + 256 gives Yes/No buttons, an exclamation icon and No as the default button.
            If MsgBox("Processing. Continue?", 4 + 48 + 256, Me.Text) = MsgBoxResult.No Then
                Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor

            ' Disabling the panel blocks further clicks while DoEvents pumps messages inside the
            ' loop.
            TableLayoutPanel1.Enabled = False
            ' Elapsed time uses the server clock, read again after each row.
            Dim dt1 As Date = GetServerDate()
            Dim dt2 As Date
            Dim elapse As TimeSpan

            Dim counter As Integer = 0
            Dim rowcount As Integer = 0


            ProgressBar1.Value = 0

            Application.DoEvents()

            Try


                ' The loop runs over the billing rows, and billing row i is paired with cash row
                ' i. For example, payment 500 and credit 450 write 50 into the grid cell, while
                ' equal values leave the cell unchanged.
                With myDataSetTrandetBilling.Tables(0)

                    If .Rows.Count > 0 Then


                        rowcount = .Rows.Count

                        For row As Integer = 0 To .Rows.Count - 1

                            Dim payment As Double = CDbl(.Rows(row).Item("payment"))
                            Dim credit As Double = 0

                            With myDataSetTrandet.Tables(0)
                                credit = CDbl(.Rows(row).Item("credit"))

                            End With

                            Dim diff As Double = 0

                            diff = payment - credit


                            If diff <> 0 Then
                                DataGridView1.Rows(row).Cells("difference").Value = diff
                            End If

                            counter = counter + 1
                            ' With 3 rows, the second pass gives 2 / 3 * 100 = 66.67, which CInt
                            ' rounds to 67; the last pass reaches 100.
                            ProgressBar1.Value = CInt(counter / rowcount * 100)
                            dt2 = GetServerDate()
                            elapse = dt2 - dt1
                            lblStatus.Text = ProgressBar1.Value & "% " & elapse.ToString

                            Application.DoEvents()

                        Next

                        lblStatus.Text = "Saving..."
                        Application.DoEvents()

                        ' The save runs only when the billing table had rows.
                        myAdapterTrandet.Update(myDataSetTrandet.Tables(0))

                        dt2 = GetServerDate()
                        elapse = dt2 - dt1
                        lblStatus.Text = "Done. Duration=" & elapse.ToString
                        Application.DoEvents()

                    End If




                End With

            Catch ex As Exception
                ' Reports errors from comparing or saving; the outer Finally still restores the
                ' panel and the cursor.
                MsgBox(ErrorMessage(ex), 0 + MsgBoxStyle.Exclamation, Me.Text)
            End Try


        Finally
            ' Also runs after Exit Sub on a No answer.
            TableLayoutPanel1.Enabled = True
            Me.Cursor = Cursors.Default
        End Try


    End Sub

    Private Sub ButtonShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonShow.Click
        ' Both loads use the ids last chosen in the dialogs.
        FillData()
        FillData_Billing()

    End Sub

    ''' <summary>
    ''' Selects the cash document's detail rows with their document number, loan link and GL
    ''' account. The left joins keep detail rows that have no loan link.
    ''' </summary>
    Private Function CreateAdapterCommands_TranDet_OR() As MySqlDataAdapter
        Dim Create_TranDet_OR As New MySqlDataAdapter

        'select trandet rows
        Create_TranDet_OR.SelectCommand = New MySqlCommand("select td.idtrandet, d.doc_num, tl.idloan, td.idgl4, g.short_name, g.gl4_code, td.debit, td.credit " &
        "from trandet td left join tran t on td.idtran=t.idtran " &
        "left join doc_num d on t.iddoc_num=d.iddoc_num " &
        "left join trandet_loan tl on td.idtrandet=tl.idtrandet " &
        "left join loan l on tl.idloan=l.idloan " &
        "left join gl4 g on td.idgl4=g.idgl4 " &
        "where t.iddoc_num=@iddoc_num ", myConn)

        ' These parameters are only inputs to the select and are filled in FillData.
        Create_TranDet_OR.SelectCommand.Parameters.Add("@iddoc_num", MySqlDbType.Int16, 2, "iddoc_num")
        Create_TranDet_OR.SelectCommand.Parameters.Add("@iddoc_type", MySqlDbType.Int16, 2, "iddoc_type")

        Return Create_TranDet_OR
    End Function
    Private Function CreateAdapterCommands_TranDet_BL() As MySqlDataAdapter
        Dim Create_TranDet_BL As New MySqlDataAdapter

        'select trandet_billing rows
        Create_TranDet_BL.SelectCommand = New MySqlCommand("select  td.payment " &
        "from trandet_billing td left join tran t on td.idtran=t.idtran " &
        "where t.iddoc_num=@iddoc_num and td.payment > 0", myConn)

        Create_TranDet_BL.SelectCommand.Parameters.Add("@iddoc_num", MySqlDbType.Int16, 2, "iddoc_num")
        Create_TranDet_BL.SelectCommand.Parameters.Add("@iddoc_type", MySqlDbType.Int16, 2, "iddoc_type")

        Return Create_TranDet_BL
    End Function

    Private Sub ButtonBLNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBLNumber.Click
        Try
            ' Switches the shared dialog to the billing type before showing it.
            fSelectDocumentUsed.iddoc_type_pass = DocType_ID_BILLING
            If fSelectDocumentUsed.ShowDialog = DialogResult.OK Then
                ' Cancelling the dialog keeps the previous id and text.
                IDDoc_num_Billing = fSelectDocumentUsed.iddoc_num_return
                TextBoxBLNumber.Text = fSelectDocumentUsed.doc_num_return
            End If

        Catch ex As Exception
            MsgBox(ErrorMessage(ex), 0 + MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub
End Class
