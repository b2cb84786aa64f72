' Imports a tab-separated billing text file into the staging table trandet_billing_adb and builds
' per-client billing data from it for this transaction form. ImportBilling_Text2 empties the
' staging table, saves each file line through the form's ADB dataset and adapter, then shows
' per-client bill totals in dgvTranDet. ImportBilling_Text2_ORIGINAL loads the file the same way
' but saves the lines in one batch. It then adds one myDataSetTranDet row per client and
' billing-detail rows for each staging line, chosen by tran code. Both methods share myConn, the
' form's datasets, the progress bar and the status label. Insert_Not_found writes a single row
' into trandet_not_found.
Imports MySql.Data.MySqlClient

Partial Public Class frmTranBilling2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lets the user pick a .txt file, replaces the contents of trandet_billing_adb with its lines,
    ''' and binds a per-client summary of total_bill to dgvTranDet. Any exception, including one
    ''' raised by a malformed line, stops the import and is shown in a message box; the Finally
    ''' block then re-enables the form and restores the cursor.
    ''' </summary>
    Private Sub ImportBilling_Text2()
        Dim cmd As New MySqlCommand
        Dim rsTranDet As DataTable = New DataTable
        Dim adp As MySqlDataAdapter = New MySqlDataAdapter
        Dim cntr As Integer = 0
        Dim cntr_ctrl As Integer = 0
        ' Holds the count of non-empty lines in the file and is the progress-bar denominator.
        Dim total_record As Double = 0
        ' Declared outside the Try so the Finally block can close it if an exception interrupts
        ' the read loop.
        Dim myReader As IO.StreamReader = Nothing

        Try
            ' Kept False while the import runs and set back to True in Finally, whatever the
            ' outcome.
            lDisplay_Details = False
            With OpenFileDialog1
                .Title = "Get Text File"
                ' The dialog opens in the folder stored in the CSVPath application setting.
                .InitialDirectory = My.Settings.CSVPath
                .FileName = ""
                .Filter = "txt files (*.txt)|*.txt"
                .Multiselect = False


                If .ShowDialog = DialogResult.OK Then
                    ' Lets the form repaint after the dialog closes, before the long-running work
                    ' starts.
                    Application.DoEvents()
                    ' Called before the loop, which adds rows to myDataSetBillingDetails_ADB and
                    ' saves them through myAdapterBillingDetails_ADB.
                    FillData_Billing_ADB()

                    '========== Variable Recast of the datatables
                    Dim str As String
                    Dim myReader2 As IO.StreamReader
                    Dim str2 As String
                    Dim str_array() As String

                    Dim myRow As DataRow
                    Dim line() As String

                    Dim tran_code As String
                    Dim loan_ref As String
                    Dim loan_title As String
                    Dim principal As String
                    Dim interest As String
                    Dim fines As String
                    Dim arrear_interest As String
                    Dim arrear_principal As String
                    Dim total_bill As String

                    Dim client_code, client_name As String

                    '===================
                    ProgressBar1.Value = 0
                    ' Set False here and not set back anywhere in this method.
                    lDisplayIt = False
                    lblStatus.Text = "Importing billing..."
                    Me.Cursor = Cursors.WaitCursor
                    ' The panel stays disabled while Application.DoEvents runs during the import,
                    ' so its controls cannot start other work mid-import; Finally re-enables it.
                    TableLayoutPanel2.Enabled = False
                    Application.DoEvents()

                    Reset_Not_found(IDTran)

                    '####### clear the fields
                    For Each myRow In myDataSetTranDet.Tables(0).Rows
                        myRow("payment") = 0
                        myRow("difference") = 0
                    Next

                    cmd.Connection = myConn
                    ' Ten minutes, which applies to both the truncate and the summary query run on
                    ' this command.
                    cmd.CommandTimeout = 600


                    ' Empties the staging table so the summary covers only this file. It runs
                    ' before the file is read, so a failure later on leaves only the lines saved
                    ' up to that point.
                    cmd.CommandText = "truncate trandet_billing_adb"
                    cmd.ExecuteNonQuery()

                    ' First pass: reads the whole file only to count lines for the progress bar.
                    ' Splitting on vbCrLf, vbCr and vbLf with RemoveEmptyEntries leaves blank
                    ' lines out, so "a" vbCrLf vbCrLf "b" counts as 2.
                    myReader2 = IO.File.OpenText(.FileName)
                    str2 = myReader2.ReadToEnd()
                    str_array = str2.Split(New String() {vbCrLf, vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)

                    total_record = str_array.Length()
                    myReader2.Close()

                    ' Second pass reads the file again from the start, line by line, for the
                    ' actual import.
                    myReader = IO.File.OpenText(.FileName)

                    cntr = 0
                    cntr_ctrl = 0
                    ProgressBar1.Value = 0

                    Application.DoEvents()
                    ' Peek returns -1 at end of stream, so the loop stops after the last line; an
                    ' empty file gives no iterations and so no division by a zero total.
                    Do While myReader.Peek <> -1
                        str = myReader.ReadLine()
                        ' Each line needs at least 11 tab-separated fields: client code, client
                        ' name, tran code, loan ref, loan title, then principal, interest, fines,
                        ' arrear interest, arrear principal and total bill. A line with fewer
                        ' fields throws on the missing index, and the Catch ends the import.
                        line = Split(str, vbTab)

                        client_code = line(0)
                        client_name = line(1)
                        tran_code = line(2)
                        loan_ref = line(3)
                        loan_title = line(4)

                        ' Empty amount fields become "0" so every amount column gets a value;
                        ' non-empty text is passed on unchanged and converted when it is stored in
                        ' the row.
                        principal = IIf(line(5) = "", "0", line(5))
                        interest = IIf(line(6) = "", "0", line(6))
                        fines = IIf(line(7) = "", "0", line(7))
                        arrear_interest = IIf(line(8) = "", "0", line(8))
                        arrear_principal = IIf(line(9) = "", "0", line(9))
                        total_bill = IIf(line(10) = "", "0", line(10))

                        ' Trims the code and left-pads it to six characters: " 42 " becomes
                        ' "000042" and "123456" stays the same. A longer code such as "1234567"
                        ' keeps only its last six characters, "234567".
                        client_code = Microsoft.VisualBasic.Right("000000" & Trim(client_code), 6)

                        With myDataSetBillingDetails_ADB.Tables(0)
                            ' The row comes from the ADB table itself, so it carries that table's
                            ' columns.
                            myRow = myDataSetBillingDetails_ADB.Tables(0).NewRow
                            myRow("client_code") = client_code
                            myRow("client_name") = client_name
                            myRow("tran_code") = tran_code
                            myRow("loan_ref") = loan_ref
                            myRow("loan_title") = loan_title
                            myRow("principal") = principal
                            myRow("interest") = interest

                            myRow("fines") = fines
                            myRow("arrear_interest") = arrear_interest
                            myRow("arrear_principal") = arrear_principal
                            myRow("total_bill") = total_bill

                            myDataSetBillingDetails_ADB.Tables(0).Rows.Add(myRow)

                        End With
                        ' Commits any pending binding-source edit before the adapter writes.
                        myBindingSourceBillingDetails_ADB.EndEdit()

                        ' Saves after every line, so each line is a separate database round trip.
                        ' If a later line fails, the lines before it stay in trandet_billing_adb.
                        myAdapterBillingDetails_ADB.Update(myDataSetBillingDetails_ADB.Tables(0))

                        cntr = cntr + 1
                        cntr_ctrl = cntr_ctrl + 1
                        ' Percentage of lines done: after 50 of 200 lines, 50 / 200 * 100 gives
                        ' 25.
                        ProgressBar1.Value = CInt(cntr / total_record * 100)
                        ' UI events are pumped once per 100 lines, keeping the window responsive
                        ' without calling DoEvents for every line.
                        If cntr_ctrl = 100 Then
                            cntr_ctrl = 0
                            Application.DoEvents()
                        End If
                    Loop

                    myReader.Close()
                    lblStatus.Text = "Importing billing done..."
                    Application.DoEvents()

                    cntr = 0
                    cntr_ctrl = 0
                    ProgressBar1.Value = 0

                    ' Totals total_bill per client code over the freshly imported staging rows,
                    ' for display.
                    cmd.CommandText = "SELECT client_code, client_name , sum(total_bill) as total_bill FROM trandet_billing_adb GROUP BY client_code"

                    ' The adapter reuses cmd, so Fill runs whatever text cmd holds at that moment.
                    adp.SelectCommand = cmd
                    adp.Fill(rsTranDet)

                    ' The summary replaces whatever dgvTranDet was showing before.
                    dgvTranDet.DataSource = rsTranDet

                End If

            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            lDisplay_Details = True
            Me.Cursor = Cursors.Default
            TableLayoutPanel2.Enabled = True
            ' Closes the line reader even when the loop threw; the counting reader is closed in
            ' the normal path right after counting.
            If myReader IsNot Nothing Then myReader.Close()
            ' Disposes the local table, adapter and command whether or not the import succeeded.
            rsTranDet.Dispose()
            adp.Dispose()
            cmd.Dispose()

        End Try
    End Sub

    ''' <summary>
    ''' Loads the file like ImportBilling_Text2 but adds the staging rows in memory and saves them
    ''' in one batch. It then creates one myDataSetTranDet row per client with that client's summed
    ''' bill. For each client's staging lines it builds billing-detail rows according to the tran
    ''' code. The three saves happen in this order: staging rows, client rows, billing-detail rows.
    ''' </summary>
    Private Sub ImportBilling_Text2_ORIGINAL()
        Dim cmd As New MySqlCommand
        Dim rsTranDet As DataTable = New DataTable
        Dim adp As MySqlDataAdapter = New MySqlDataAdapter
        Dim cntr As Integer = 0
        Dim cntr_ctrl As Integer = 0
        Dim total_record As Double = 0
        Dim myReader As IO.StreamReader = Nothing

        Try
            lDisplay_Details = False
            With OpenFileDialog1
                .Title = "Get Text File"
                .InitialDirectory = My.Settings.CSVPath
                .FileName = ""
                .Filter = "txt files (*.txt)|*.txt"
                .Multiselect = False


                If .ShowDialog = DialogResult.OK Then

                    FillData_Billing_ADB()

                    '========== Variable Recast of the datatables
                    Dim str As String
                    Dim myReader2 As IO.StreamReader
                    Dim str2 As String
                    Dim str_array() As String

                    Dim myRow As DataRow
                    Dim line() As String

                    Dim tran_code As String
                    Dim loan_ref As String
                    Dim loan_title As String
                    Dim principal As String
                    Dim interest As String
                    Dim fines As String
                    Dim arrear_interest As String
                    Dim arrear_principal As String
                    Dim total_bill As String

                    ' Filled by Get_IDClient for each summary row, then read back from each
                    ' myDataSetTranDet row in the detail loop.
                    Dim idclient As String

                    Dim i As Integer
                    Dim client_code, client_name As String
                    Dim idtrandet_billing As String

                    '===================
                    ProgressBar1.Value = 0
                    lDisplayIt = False
                    lblStatus.Text = "Importing billing..."
                    Me.Cursor = Cursors.WaitCursor
                    TableLayoutPanel2.Enabled = False
                    Application.DoEvents()

                    Reset_Not_found(IDTran)

                    '####### clear the fields
                    For Each myRow In myDataSetTranDet.Tables(0).Rows
                        ' Here the zeroed payment and difference values are saved together with
                        ' the new client rows when myAdapterTranDet.Update runs.
                        myRow("payment") = 0
                        myRow("difference") = 0
                    Next

                    cmd.Connection = myConn
                    cmd.CommandTimeout = 600


                    cmd.CommandText = "truncate trandet_billing_adb"
                    cmd.ExecuteNonQuery()

                    myReader2 = IO.File.OpenText(.FileName)
                    str2 = myReader2.ReadToEnd()
                    ' Same counting pass as in ImportBilling_Text2; blank lines are left out of
                    ' the total.
                    str_array = str2.Split(New String() {vbCrLf, vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)

                    total_record = str_array.Length()
                    myReader2.Close()

                    myReader = IO.File.OpenText(.FileName)

                    cntr = 0
                    cntr_ctrl = 0
                    ProgressBar1.Value = 0

                    Application.DoEvents()
                    ' Same line parsing as ImportBilling_Text2, but with no save inside the loop.
                    Do While myReader.Peek <> -1
                        str = myReader.ReadLine()
                        line = Split(str, vbTab)

                        client_code = line(0)
                        client_name = line(1)
                        tran_code = line(2)
                        loan_ref = line(3)
                        loan_title = line(4)

                        principal = IIf(line(5) = "", "0", line(5))
                        interest = IIf(line(6) = "", "0", line(6))
                        fines = IIf(line(7) = "", "0", line(7))
                        arrear_interest = IIf(line(8) = "", "0", line(8))
                        arrear_principal = IIf(line(9) = "", "0", line(9))
                        total_bill = IIf(line(10) = "", "0", line(10))

                        client_code = Microsoft.VisualBasic.Right("000000" & Trim(client_code), 6)

                        With myDataSetBillingDetails_ADB.Tables(0)
                            myRow = myDataSetBillingDetails_ADB.Tables(0).NewRow
                            myRow("client_code") = client_code
                            myRow("client_name") = client_name
                            myRow("tran_code") = tran_code
                            myRow("loan_ref") = loan_ref
                            myRow("loan_title") = loan_title
                            myRow("principal") = principal
                            myRow("interest") = interest

                            myRow("fines") = fines
                            myRow("arrear_interest") = arrear_interest
                            myRow("arrear_principal") = arrear_principal
                            myRow("total_bill") = total_bill

                            ' Rows are only added in memory here. Nothing reaches
                            ' trandet_billing_adb until the batch save after the loop, so an
                            ' exception inside the loop leaves the freshly truncated staging table
                            ' empty.
                            myDataSetBillingDetails_ADB.Tables(0).Rows.Add(myRow)
                        End With

                        cntr = cntr + 1
                        cntr_ctrl = cntr_ctrl + 1
                        ProgressBar1.Value = CInt(cntr / total_record * 100)
                        If cntr_ctrl = 100 Then
                            cntr_ctrl = 0
                            Application.DoEvents()
                        End If
                    Loop

                    myReader.Close()

                    lblStatus.Text = "Creating client list..."
                    Application.DoEvents()

                    ' Validate and EndEdit commit pending edits first. Update runs only when the
                    ' dataset reports changes, which happens once at least one line has been
                    ' added.
                    Me.Validate()
                    myBindingSourceBillingDetails_ADB.EndEdit()
                    If myDataSetBillingDetails_ADB.HasChanges = True Then
                        myAdapterBillingDetails_ADB.Update(myDataSetBillingDetails_ADB.Tables(0))
                    End If

                    Application.DoEvents()

                    cntr = 0
                    cntr_ctrl = 0
                    ProgressBar1.Value = 0
                    ' The grouped totals feed the client rows. A client on several lines gets one
                    ' row with the summed bill: lines of 100 and 250 for "000042" give one row
                    ' with 350.
                    cmd.CommandText = "SELECT client_code, client_name , sum(total_bill) as total_bill FROM trandet_billing_adb GROUP BY client_code"

                    adp.SelectCommand = cmd
                    adp.Fill(rsTranDet)

                    With rsTranDet
                        ' With no staging rows, no client rows are added, and the save below has
                        ' nothing new to write.
                        If .Rows.Count > 0 Then
                            ' From here, progress counts clients instead of file lines.
                            total_record = .Rows.Count

                            For i = 0 To .Rows.Count - 1
                                client_code = .Rows(i)("client_code")
                                client_name = .Rows(i)("client_name")
                                total_bill = .Rows(i)("total_bill")

                                idclient = ""
                                ' Looked up once per client code; the result is stored in the
                                ' row's idclient column and reused for the account lookups later.
                                idclient = Get_IDClient(client_code)

                                With myDataSetTranDet.Tables(0)
                                    myRow = myDataSetTranDet.Tables(0).NewRow
                                    ' Each new row is tied to the form's current IDTran and starts
                                    ' with payment and difference at 0.
                                    myRow("idtran") = IDTran
                                    myRow("client_code") = client_code
                                    myRow("account_name") = client_name

                                    myRow("total_bill") = total_bill
                                    myRow("payment") = 0
                                    myRow("difference") = 0
                                    myRow("idclient") = idclient


                                    myDataSetTranDet.Tables(0).Rows.Add(myRow)
                                End With

                                cntr = cntr + 1
                                cntr_ctrl = cntr_ctrl + 1
                                ProgressBar1.Value = CInt(cntr / total_record * 100)
                                If cntr_ctrl = 100 Then
                                    cntr_ctrl = 0
                                    Application.DoEvents()
                                End If

                            Next

                        End If
                    End With

                    lblStatus.Text = "Saving data client list..."
                    Application.DoEvents()
                    Me.Validate()
                    myBindingSourceTranDet.EndEdit()

                    ' The client rows are saved before the detail loop, which reads
                    ' idtrandet_billing from every row of this table; RefreshData is called after
                    ' the save.
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0))
                    RefreshData()

                    cntr = 0
                    cntr_ctrl = 0
                    ProgressBar1.Value = 0
                    lblStatus.Text = "Creating the details..."
                    Application.DoEvents()
                    ' Called before any rows are added to myDataSetBillingDetails.
                    FillData_Billing()

                    ' This loops over every row now in myDataSetTranDet, so progress divides by
                    ' that row count.
                    With myDataSetTranDet.Tables(0)
                        If .Rows.Count > 0 Then
                            total_record = .Rows.Count
                            For i = 0 To .Rows.Count - 1
                                ' Each billing-detail row uses this key to point at its client
                                ' row.
                                idtrandet_billing = .Rows(i)("idtrandet_billing")
                                ' This is the idclient value stored when the client row was built,
                                ' used for the account register lookups.
                                idclient = .Rows(i)("idclient")
                                client_code = .Rows(i)("client_code")

                                ' Because adp.SelectCommand is this same cmd, changing its text
                                ' and parameter makes the Fill below read only this client's
                                ' staging lines.
                                cmd.CommandText = "SELECT tran_code, principal, interest, loan_ref, fines, arrear_interest, arrear_principal FROM trandet_billing_adb WHERE client_code=@client_code"
                                ' The parameters are cleared on each pass so that exactly one
                                ' @client_code parameter exists.
                                cmd.Parameters.Clear()
                                cmd.Parameters.AddWithValue("@client_code", client_code)
                                cmd.ExecuteNonQuery()

                                ' Removes the previous client's rows so that Fill does not add to
                                ' them.
                                rsTranDet.Clear()
                                adp.Fill(rsTranDet)
                                With rsTranDet
                                    If .Rows.Count > 0 Then
                                        Dim j As Integer
                                        For j = 0 To .Rows.Count - 1
                                            Dim principal_amount, interest_amount, fines_amount, arrear_interest_amount, arrear_principal_amount As Double
                                            Dim loan_ref2, tran_code2 As String

                                            ' Amounts are read as Double and tran_code picks which
                                            ' rows are built. Codes other than DT, SA, SC and LR
                                            ' match no Case and add nothing.
                                            principal_amount = .Rows(j)("principal")
                                            interest_amount = .Rows(j)("interest")
                                            fines_amount = .Rows(j)("fines")
                                            arrear_interest_amount = .Rows(j)("arrear_interest")
                                            arrear_principal_amount = .Rows(j)("arrear_principal")
                                            tran_code2 = .Rows(j)("tran_code")

                                            ' Left-pads the loan reference to eight characters
                                            ' before the loan lookup: "1234" becomes "00001234",
                                            ' and a longer reference keeps its last eight
                                            ' characters.
                                            loan_ref2 = Microsoft.VisualBasic.Right("00000000" & .Rows(j)("loan_ref"), 8)
                                            Select Case tran_code2
                                                ' DT, SA and SC each look up the client's account
                                                ' register for a fixed gl4 code and add one row
                                                ' billing the line's principal, with idloan null.
                                                ' When the lookup returns no idaccount_register, a
                                                ' message naming the client code is shown and the
                                                ' line adds no row.
                                                Case "DT"
                                                    Dim acct_reg As New ModuleStructures.ACCOUNT_REGISTER_ITEMS
                                                    Dim gl4 As String = "407" 'Damayan
                                                    acct_reg = Get_AccountRegister(idclient, gl4)
                                                    If acct_reg.idaccount_register <> "" Then

                                                        With myDataSetBillingDetails.Tables(0)
                                                            myRow = myDataSetBillingDetails.Tables(0).NewRow
                                                            myRow("idtrandet_billing") = idtrandet_billing
                                                            myRow("idloan") = System.DBNull.Value
                                                            myRow("idaccount_register") = acct_reg.idaccount_register  'idaccount_register
                                                            myRow("idtran") = IDTran
                                                            myRow("idgl4") = gl4 'idgl4
                                                            myRow("idclient") = idclient
                                                            myRow("arrears") = 0 'arrears
                                                            myRow("current_billing") = 0 'current_billing
                                                            myRow("billing") = principal_amount 'billing
                                                            myRow("payment") = 0 'payment

                                                            myDataSetBillingDetails.Tables(0).Rows.Add(myRow)

                                                        End With

                                                    Else

                                                        MsgBox("Damayan Not found =" & client_code, MsgBoxStyle.Information)

                                                    End If
                                                Case "SA"
                                                    Dim acct_reg As New ModuleStructures.ACCOUNT_REGISTER_ITEMS
                                                    Dim gl4 As String = "9" 'Savings
                                                    acct_reg = Get_AccountRegister(idclient, gl4)
                                                    If acct_reg.idaccount_register <> "" Then
                                                        With myDataSetBillingDetails.Tables(0)
                                                            myRow = myDataSetBillingDetails.Tables(0).NewRow
                                                            myRow("idtrandet_billing") = idtrandet_billing
                                                            myRow("idloan") = System.DBNull.Value
                                                            myRow("idaccount_register") = acct_reg.idaccount_register  'idaccount_register
                                                            myRow("idtran") = IDTran
                                                            myRow("idgl4") = gl4 'idgl4
                                                            myRow("idclient") = idclient
                                                            myRow("arrears") = 0 'arrears
                                                            myRow("current_billing") = 0 'current_billing
                                                            myRow("billing") = principal_amount 'billing
                                                            myRow("payment") = 0 'payment

                                                            myDataSetBillingDetails.Tables(0).Rows.Add(myRow)

                                                        End With
                                                    Else

                                                        MsgBox("Savings Not found =" & client_code, MsgBoxStyle.Information)

                                                    End If
                                                Case "SC"
                                                    Dim acct_reg As New ModuleStructures.ACCOUNT_REGISTER_ITEMS
                                                    Dim gl4 As String = "82" 'Share
                                                    acct_reg = Get_AccountRegister(idclient, gl4)
                                                    If acct_reg.idaccount_register <> "" Then
                                                        With myDataSetBillingDetails.Tables(0)
                                                            myRow = myDataSetBillingDetails.Tables(0).NewRow
                                                            myRow("idtrandet_billing") = idtrandet_billing
                                                            myRow("idloan") = System.DBNull.Value
                                                            myRow("idaccount_register") = acct_reg.idaccount_register  'idaccount_register
                                                            myRow("idtran") = IDTran
                                                            myRow("idgl4") = gl4 'idgl4
                                                            myRow("idclient") = idclient
                                                            myRow("arrears") = 0 'arrears
                                                            myRow("current_billing") = 0 'current_billing
                                                            myRow("billing") = principal_amount 'billing
                                                            myRow("payment") = 0 'payment

                                                            myDataSetBillingDetails.Tables(0).Rows.Add(myRow)

                                                        End With
                                                    Else

                                                        MsgBox("Share Not found =" & client_code, MsgBoxStyle.Information)

                                                    End If
                                                ' Loan lines are matched by their padded loan
                                                ' reference. If no loan comes back, nothing is added
                                                ' and no message is shown.
                                                Case "LR"
                                                    Dim loan_item As New ModuleStructures.LOAN_ITEMS

                                                    loan_item = Check_LoanItems(loan_ref2)
                                                    If loan_item.idloan <> "" Then


                                                        ' The principal row is added even when the principal
                                                        ' is zero; each of the other loan rows below needs
                                                        ' its own amount above zero.
                                                        With myDataSetBillingDetails.Tables(0)
                                                            myRow = myDataSetBillingDetails.Tables(0).NewRow
                                                            myRow("idtrandet_billing") = idtrandet_billing
                                                            myRow("idloan") = loan_item.idloan
                                                            myRow("idaccount_register") = System.DBNull.Value  'idaccount_register
                                                            myRow("idtran") = IDTran
                                                            myRow("idgl4") = loan_item.idgl4 'idgl4
                                                            myRow("idclient") = idclient
                                                            myRow("arrears") = 0 'arrears
                                                            myRow("current_billing") = 0 'current_billing
                                                            myRow("billing") = principal_amount 'billing
                                                            myRow("payment") = 0 'payment

                                                            myDataSetBillingDetails.Tables(0).Rows.Add(myRow)

                                                        End With

                                                        ' Arrear principal gets its own row under the loan's
                                                        ' gl4, with the amount in both arrears and billing.
                                                        ' Example: principal 1000, arrear principal 200,
                                                        ' interest 50 and the rest 0 give three rows, 1000
                                                        ' and 200 under idgl4 and 50 under interest_code.
                                                        If arrear_principal_amount > 0 Then
                                                            With myDataSetBillingDetails.Tables(0)
                                                                myRow = myDataSetBillingDetails.Tables(0).NewRow
                                                                myRow("idtrandet_billing") = idtrandet_billing
                                                                myRow("idloan") = loan_item.idloan
                                                                myRow("idaccount_register") = System.DBNull.Value  'idaccount_register
                                                                myRow("idtran") = IDTran
                                                                myRow("idgl4") = loan_item.idgl4 'idgl4
                                                                myRow("idclient") = idclient
                                                                myRow("arrears") = arrear_principal_amount 'arrears
                                                                myRow("current_billing") = 0 'current_billing
                                                                myRow("billing") = arrear_principal_amount 'billing
                                                                myRow("payment") = 0 'payment

                                                                myDataSetBillingDetails.Tables(0).Rows.Add(myRow)

                                                            End With
                                                        End If

                                                        ' Interest and arrear interest are billed under the
                                                        ' loan's interest_code. When the loan has none, a
                                                        ' message names the loan title and that amount gets
                                                        ' no row.
                                                        If interest_amount > 0 Then
                                                            If loan_item.interest_code <> "" Then
                                                                With myDataSetBillingDetails.Tables(0)
                                                                    myRow = myDataSetBillingDetails.Tables(0).NewRow
                                                                    myRow("idtrandet_billing") = idtrandet_billing
                                                                    myRow("idloan") = loan_item.idloan
                                                                    myRow("idaccount_register") = System.DBNull.Value  'idaccount_register
                                                                    myRow("idtran") = IDTran
                                                                    myRow("idgl4") = loan_item.interest_code
                                                                    myRow("idclient") = idclient
                                                                    myRow("arrears") = 0 'arrears
                                                                    myRow("current_billing") = 0 'current_billing
                                                                    myRow("billing") = interest_amount 'billing
                                                                    myRow("payment") = 0 'payment

                                                                    myDataSetBillingDetails.Tables(0).Rows.Add(myRow)

                                                                End With
                                                            Else
                                                                MsgBox("Interest Not found =" & loan_item.loan_title, MsgBoxStyle.Information)
                                                            End If
                                                        End If
                                                        ' Same as the interest row, except the amount goes
                                                        ' into arrears as well as billing.
                                                        If arrear_interest_amount > 0 Then
                                                            If loan_item.interest_code <> "" Then
                                                                With myDataSetBillingDetails.Tables(0)
                                                                    myRow = myDataSetBillingDetails.Tables(0).NewRow
                                                                    myRow("idtrandet_billing") = idtrandet_billing
                                                                    myRow("idloan") = loan_item.idloan
                                                                    myRow("idaccount_register") = System.DBNull.Value  'idaccount_register
                                                                    myRow("idtran") = IDTran
                                                                    myRow("idgl4") = loan_item.interest_code
                                                                    myRow("idclient") = idclient
                                                                    myRow("arrears") = arrear_interest_amount 'arrears
                                                                    myRow("current_billing") = 0 'current_billing
                                                                    myRow("billing") = arrear_interest_amount 'billing
                                                                    myRow("payment") = 0 'payment

                                                                    myDataSetBillingDetails.Tables(0).Rows.Add(myRow)

                                                                End With
                                                            Else
                                                                MsgBox("Interest Not found =" & loan_item.loan_title, MsgBoxStyle.Information)
                                                            End If
                                                        End If


                                                        ' Fines are billed under fines_code, with a matching
                                                        ' message when the loan has no fines code.
                                                        If fines_amount > 0 Then
                                                            If loan_item.fines_code <> "" Then
                                                                With myDataSetBillingDetails.Tables(0)
                                                                    myRow = myDataSetBillingDetails.Tables(0).NewRow
                                                                    myRow("idtrandet_billing") = idtrandet_billing
                                                                    myRow("idloan") = loan_item.idloan
                                                                    myRow("idaccount_register") = System.DBNull.Value  'idaccount_register
                                                                    myRow("idtran") = IDTran
                                                                    myRow("idgl4") = loan_item.fines_code
                                                                    myRow("idclient") = idclient
                                                                    myRow("arrears") = 0 'arrears
                                                                    myRow("current_billing") = 0 'current_billing
                                                                    myRow("billing") = fines_amount 'billing
                                                                    myRow("payment") = 0 'payment

                                                                    myDataSetBillingDetails.Tables(0).Rows.Add(myRow)

                                                                End With
                                                            Else
                                                                MsgBox("Fines Not found =" & loan_item.loan_title, MsgBoxStyle.Information)
                                                            End If
                                                        End If

                                                    End If
                                            End Select

                                        Next
                                    End If
                                End With

                                cntr = cntr + 1
                                cntr_ctrl = cntr_ctrl + 1
                                ' Progress here counts myDataSetTranDet rows, one per pass of the
                                ' outer loop.
                                ProgressBar1.Value = CInt(cntr / total_record * 100)
                                If cntr_ctrl = 100 Then
                                    cntr_ctrl = 0
                                    Application.DoEvents()
                                End If

                            Next
                            lblStatus.Text = "Saving details..."
                            Application.DoEvents()

                            ' Commits pending edits, then saves every billing-detail row in a
                            ' single call after all clients are processed.
                            Me.Validate()
                            myBindingSourceBillingDetails.EndEdit()

                            myAdapterBillingDetails.Update(myDataSetBillingDetails.Tables(0))
                        End If
                    End With

                    ' Reached only when no exception occurred; after a failure, rows saved by
                    ' earlier Update calls remain in the database.
                    lblStatus.Text = "Done."
                    Application.DoEvents()
                End If

            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            lDisplay_Details = True
            Me.Cursor = Cursors.Default
            TableLayoutPanel2.Enabled = True
            If myReader IsNot Nothing Then myReader.Close()
            rsTranDet.Dispose()
            adp.Dispose()
            cmd.Dispose()

        End Try
    End Sub

    ''' <summary>
    ''' Records one unmatched code, with its name and payment, against transaction idtran. Errors
    ''' are shown in a message box and not rethrown, so the caller cannot tell that the insert
    ''' failed.
    ''' </summary>
    Public Sub Insert_Not_found(ByVal idtran As String, ByVal code As String, ByVal name As String, ByVal payment As Double)
        Dim cmd As New MySqlCommand
        Try

            cmd.Connection = myConn
            ' Uses MySQL's INSERT ... SET form, with every value sent as a parameter rather than
            ' built into the SQL text.
            cmd.CommandText = "INSERT INTO trandet_not_found SET idtran=@idtran,code=@code,name=@name,payment=@payment"
            cmd.Parameters.AddWithValue("@idtran", idtran)
            cmd.Parameters.AddWithValue("@code", code)
            cmd.Parameters.AddWithValue("@name", name)
            cmd.Parameters.AddWithValue("@payment", payment)
            cmd.ExecuteNonQuery()


        Catch ex As Exception
            MsgBox(ex.Message)
        Finally

            cmd.Dispose()

        End Try

    End Sub

End Class
