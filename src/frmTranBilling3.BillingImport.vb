' Imports a tab-separated billing text file into the trandet_billing_adb table and summarises it
' per client. The two import routines share one opening flow: pick a file, empty the staging
' table, count the non-empty lines to scale the progress bar, then read each line into a row of
' myDataSetBillingDetails_ADB. ImportBilling_Text2 writes each row as it is read and ends by
' showing per-client totals in dgvTranDet. ImportBilling_Text2_ORIGINAL saves all staged rows at
' once, adds one myDataSetTranDet row per client, saves and refreshes, then expands each client's
' staged lines into myDataSetBillingDetails rows by tran code. Both depend on the form's open
' myConn, its data sets and adapters, and the current IDTran; Insert_Not_found writes one
' unmatched code and payment to trandet_not_found.
Imports MySql.Data.MySqlClient

Partial Public Class frmTranBilling3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the chosen file into trandet_billing_adb and fills dgvTranDet with each client's
    ''' summed total_bill; a cancelled dialog does nothing beyond the Finally cleanup. Each line
    ''' needs at least 11 tab-separated fields in the order read below. A shorter line makes the
    ''' field lookup throw, which ends the import in the Catch, and the rows already written by the
    ''' per-row Update stay in the table.
    ''' </summary>
    Private Sub ImportBilling_Text2()

        Dim myCmd As New MySqlCommand
        Dim dt As New DataTable
        Dim da As New MySqlDataAdapter
        ' RecCtr counts lines read and SaveCount counts up to 100 between UI refreshes. RecTot is
        ' the non-empty line count used as the progress divisor; it is a Double so the division
        ' below keeps its fraction.
        Dim RecCtr As Integer = 0
        Dim SaveCount As Integer = 0
        Dim RecTot As Double = 0
        Dim MyFile As String
        ' Declared outside the Try so the Finally block can close whichever reader was opened.
        Dim FileReader, FileReaderRecCtr As System.IO.StreamReader
        Dim myString() As String
        Dim myline As String
        Dim myRow As Data.DataRow
        Dim mylinef2() As String
        Dim code As String
        Dim name As String
        Dim trancode As String
        Dim principal, interest, fines, arrear_interest, arrear_principal As String
        Dim loan_ref, loan_title As String
        Dim total_bill As String

        Try

            ' lDisplay_Details stays False for the whole import and is set back to True in the
            ' Finally block, whether the import succeeds, fails or the dialog is cancelled.
            lDisplay_Details = False

            With OpenFileDialog1
                .Title = "Get Text File"
                .InitialDirectory = My.Settings.CSVPath
                .FileName = ""
                .Filter = "txt files (*.txt)|*.txt"
                .Multiselect = False
                If .ShowDialog = Windows.Forms.DialogResult.OK Then

                    Application.DoEvents()
                    ' Prepares the ADB data set and adapter that the read loop adds rows to and
                    ' saves through, so it must run before the loop.
                    FillData_Billing_ADB()

                    ProgressBar1.Value = 0
                    lDisplayIt = False
                    lblStatus.Text = "Importing billing..."
                    Cursor = Cursors.WaitCursor
                    ' Disabling TableLayoutPanel2 blocks input to its controls while the DoEvents
                    ' calls below let the form repaint, so the import can't be started again
                    ' midway. The Finally block re-enables it.
                    TableLayoutPanel2.Enabled = False
                    Application.DoEvents()

                    ' The not-found records for the current IDTran are reset before any new data
                    ' is read.
                    Reset_Not_found(IDTran)

                    ' Zeroes payment and difference on every loaded transaction-detail row in
                    ' memory only; this method never saves myDataSetTranDet.
                    For Each myRow In myDataSetTranDet.Tables(0).Rows
                        myRow.Item("payment") = 0
                        myRow.Item("difference") = 0
                    Next

                    myCmd.Connection = myConn
                    ' The 600-second timeout covers both the truncate and the GROUP BY query,
                    ' which share this command.
                    myCmd.CommandTimeout = 600

                    ' Emptying the staging table first makes the later GROUP BY sum only this
                    ' file's lines. If the import fails partway, the table holds only the lines
                    ' written before the failure.
                    myCmd.CommandText = "truncate trandet_billing_adb"
                    myCmd.ExecuteNonQuery()

                    ' This first pass only counts the non-empty lines to size the
                    ' progress bar. The file is then opened again for the real read.
                    FileReaderRecCtr = System.IO.File.OpenText(OpenFileDialog1.FileName)   ' input data from textfile
                    MyFile = FileReaderRecCtr.ReadToEnd
                    ' Splitting on CRLF, CR and LF with RemoveEmptyEntries counts only non-empty
                    ' lines, so "a", a blank line and "b" count as 2. The read loop below reads
                    ' every line, blank ones included.
                    myString = MyFile.Split(New String() {vbCrLf, vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
                    RecTot = myString.Length
                    FileReaderRecCtr.Close()

                    ' Opens a fresh reader at the start of the file, because the counting reader
                    ' was read to the end and closed.
                    FileReader = System.IO.File.OpenText(OpenFileDialog1.FileName)   ' input data from textfile
                    RecCtr = 0
                    SaveCount = 0
                    ProgressBar1.Value = 0
                    Application.DoEvents()


                    ' Peek returns -1 at end of file, so the loop stops after the last line
                    ' whether or not the file ends with a newline.
                    Do While FileReader.Peek <> -1
                        myline = FileReader.ReadLine

                        ' Chr(9) is a tab. Split keeps empty fields, so "x", tab, tab, "z" gives
                        ' three fields with an empty middle one, which the defaults below turn
                        ' into "0" where the field is numeric.
                        mylinef2 = Split(myline, Chr(9))
                        code = mylinef2(0)
                        name = mylinef2(1)
                        trancode = mylinef2(2)
                        loan_ref = mylinef2(3)
                        loan_title = mylinef2(4)
                        ' Empty amount fields become "0" so the numeric columns get a value
                        ' instead of an empty string. IIf evaluates both branches, which is
                        ' harmless here because both are plain strings.
                        principal = IIf(mylinef2(5) = "", "0", mylinef2(5))
                        interest = IIf(mylinef2(6) = "", "0", mylinef2(6))
                        fines = IIf(mylinef2(7) = "", "0", mylinef2(7))
                        arrear_interest = IIf(mylinef2(8) = "", "0", mylinef2(8))
                        arrear_principal = IIf(mylinef2(9) = "", "0", mylinef2(9))
                        total_bill = IIf(mylinef2(10) = "", "0", mylinef2(10))

                        ' Left-pads the trimmed code to six characters, so " 42" becomes "000042".
                        ' A longer code keeps only its last six characters, so "1234567" becomes
                        ' "234567".
                        code = Microsoft.VisualBasic.Right("000000" & Trim(code), 6)

                        ' The string values are converted to each column's type when assigned to
                        ' the DataRow. A non-numeric amount therefore throws here and ends the
                        ' import through the Catch.
                        myRow = myDataSetBillingDetails_ADB.Tables(0).NewRow
                        myRow.Item("client_code") = code
                        myRow.Item("client_name") = name
                        myRow.Item("tran_code") = trancode
                        myRow.Item("loan_ref") = loan_ref
                        myRow.Item("loan_title") = loan_title
                        myRow.Item("principal") = principal
                        myRow.Item("interest") = interest
                        myRow.Item("fines") = fines
                        myRow.Item("arrear_interest") = arrear_interest
                        myRow.Item("arrear_principal") = arrear_principal
                        myRow.Item("total_bill") = total_bill
                        myDataSetBillingDetails_ADB.Tables(0).Rows.Add(myRow)

                        ' EndEdit commits any pending edit in the binding source before the save.
                        myBindingSourceBillingDetails_ADB.EndEdit()
                        ' Update sends the newly added row as an INSERT straight away, so each
                        ' line reaches trandet_billing_adb before the next is read. The GROUP BY
                        ' query after the loop reads from that table and depends on every line
                        ' having been written this way.
                        myAdapterBillingDetails_ADB.Update(myDataSetBillingDetails_ADB.Tables(0))

                        RecCtr += 1
                        SaveCount += 1
                        ' Scales progress to 0–100: after 250 of 1000 lines the bar shows 25.
                        ' ProgressBar.Value throws if the result falls outside the bar's Minimum
                        ' and Maximum.
                        ProgressBar1.Value = (RecCtr / RecTot) * 100
                        ' DoEvents runs every 100 rows rather than on each line, which keeps the
                        ' form responsive without pumping messages on every line.
                        If SaveCount = 100 Then
                            SaveCount = 0
                            Application.DoEvents()
                        End If

                    Loop

                    ' This close and the one in Finally both run on success; closing a
                    ' StreamReader a second time has no effect.
                    FileReader.Close()

                    lblStatus.Text = "Importing billing done..."
                    Application.DoEvents()

                    RecCtr = 0
                    SaveCount = 0
                    ProgressBar1.Value = 0

                    ' Sums total_bill per client_code over the staged rows. For example, two lines
                    ' for 000042 with totals 100 and 50 give one result row of 150.
                    myCmd.CommandText = "SELECT client_code, client_name , sum(total_bill) as total_bill FROM trandet_billing_adb GROUP BY client_code"
                    da.SelectCommand = myCmd
                    da.Fill(dt)
                    ' The grid gets the per-client summary, not the staged lines, so it shows one
                    ' row per client.
                    dgvTranDet.DataSource = dt

                End If

            End With

            ' Exit Sub inside Try still runs the Finally block.
            Exit Sub

        Catch ex As Exception
            ' Any error, such as a short line, a bad amount or a database failure, is shown as a
            ' message and swallowed, so the caller never sees a failure.
            MsgBox(ex.Message)
            Exit Sub
        Finally
            lDisplay_Details = True
            Cursor = Cursors.Default
            TableLayoutPanel2.Enabled = True
            ' FileReader is Nothing when the dialog was cancelled or the failure came before the
            ' second open.
            If FileReader IsNot Nothing Then FileReader.Close()
            dt.Dispose()
            da.Dispose()
            myCmd.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Stages the file the same way as ImportBilling_Text2 but keeps all rows in memory and saves
    ''' them with one Update. It then adds a transaction-detail row per client and expands each
    ''' client's staged lines into billing-detail rows. Each stage saves before the next begins, so
    ''' a failure stops the remaining stages while earlier saves stay in the database.
    ''' </summary>
    Private Sub ImportBilling_Text2_ORIGINAL()

        Dim myCmd As New MySqlCommand
        Dim dt As New DataTable
        Dim da As New MySqlDataAdapter
        Dim RecCtr As Integer = 0
        Dim SaveCount As Integer = 0
        Dim RecTot As Double = 0
        Dim MyFile As String
        Dim FileReader, FileReaderRecCtr As System.IO.StreamReader
        Dim myString() As String
        Dim myline As String
        Dim myRow As Data.DataRow
        Dim mylinef2() As String
        Dim code As String
        Dim name As String
        Dim trancode As String
        Dim principal, interest, fines, arrear_interest, arrear_principal As String
        Dim loan_ref, loan_title As String
        Dim total_bill As String
        ' Holds the idtrandet_billing of the client row being expanded; every billing-detail row
        ' created for that client points back to it.
        Dim btran As String

        Try

            Dim idgl4 As String
            Dim idclient As String
            Dim CurrClientCode As String
            Dim currCtr As Integer
            Dim detCtr As Integer
            ' Amounts taken from one staged line. billing always takes the principal column,
            ' whatever the tran code.
            Dim billing, nInterest, nFines, nArrear_interest, nArrear_principal As Double

            ' Held False until the Finally block, as in ImportBilling_Text2.
            lDisplay_Details = False

            With OpenFileDialog1
                .Title = "Get Text File"
                .InitialDirectory = My.Settings.CSVPath
                .FileName = ""
                .Filter = "txt files (*.txt)|*.txt"
                .Multiselect = False
                If .ShowDialog = Windows.Forms.DialogResult.OK Then

                    FillData_Billing_ADB()

                    ProgressBar1.Value = 0
                    lDisplayIt = False
                    lblStatus.Text = "Importing billing..."
                    Cursor = Cursors.WaitCursor
                    TableLayoutPanel2.Enabled = False
                    Application.DoEvents()

                    Reset_Not_found(IDTran)

                    For Each myRow In myDataSetTranDet.Tables(0).Rows
                        myRow.Item("payment") = 0
                        myRow.Item("difference") = 0
                    Next

                    myCmd.Connection = myConn
                    myCmd.CommandTimeout = 600

                    ' Emptying the table before staging means the per-client queries below see
                    ' only this file's lines.
                    myCmd.CommandText = "truncate trandet_billing_adb"
                    myCmd.ExecuteNonQuery()

                    FileReaderRecCtr = System.IO.File.OpenText(OpenFileDialog1.FileName)   ' input data from textfile
                    MyFile = FileReaderRecCtr.ReadToEnd
                    ' Counts only non-empty lines, so RecTot scales the first progress stage as in
                    ' ImportBilling_Text2.
                    myString = MyFile.Split(New String() {vbCrLf, vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
                    RecTot = myString.Length
                    FileReaderRecCtr.Close()

                    FileReader = System.IO.File.OpenText(OpenFileDialog1.FileName)   ' input data from textfile
                    RecCtr = 0
                    SaveCount = 0
                    ProgressBar1.Value = 0
                    Application.DoEvents()


                    Do While FileReader.Peek <> -1
                        myline = FileReader.ReadLine

                        mylinef2 = Split(myline, Chr(9))
                        code = mylinef2(0)
                        name = mylinef2(1)
                        trancode = mylinef2(2)
                        loan_ref = mylinef2(3)
                        loan_title = mylinef2(4)
                        principal = IIf(mylinef2(5) = "", "0", mylinef2(5))
                        interest = IIf(mylinef2(6) = "", "0", mylinef2(6))
                        fines = IIf(mylinef2(7) = "", "0", mylinef2(7))
                        arrear_interest = IIf(mylinef2(8) = "", "0", mylinef2(8))
                        arrear_principal = IIf(mylinef2(9) = "", "0", mylinef2(9))
                        total_bill = IIf(mylinef2(10) = "", "0", mylinef2(10))

                        code = Microsoft.VisualBasic.Right("000000" & Trim(code), 6)

                        myRow = myDataSetBillingDetails_ADB.Tables(0).NewRow
                        myRow.Item("client_code") = code
                        myRow.Item("client_name") = name
                        myRow.Item("tran_code") = trancode
                        myRow.Item("loan_ref") = loan_ref
                        myRow.Item("loan_title") = loan_title
                        myRow.Item("principal") = principal
                        myRow.Item("interest") = interest
                        myRow.Item("fines") = fines
                        myRow.Item("arrear_interest") = arrear_interest
                        myRow.Item("arrear_principal") = arrear_principal
                        myRow.Item("total_bill") = total_bill
                        ' Rows are only added in memory here. Nothing reaches trandet_billing_adb
                        ' until the single Update after the loop.
                        myDataSetBillingDetails_ADB.Tables(0).Rows.Add(myRow)

                        RecCtr += 1
                        SaveCount += 1
                        ProgressBar1.Value = (RecCtr / RecTot) * 100
                        If SaveCount = 100 Then
                            SaveCount = 0
                            Application.DoEvents()
                        End If

                    Loop

                    FileReader.Close()

                    'save data
                    lblStatus.Text = "Creating client list..."
                    Application.DoEvents()
                    ' Validate and EndEdit commit pending edits. HasChanges is False when the file
                    ' produced no rows, and in that case the Update is skipped.
                    Me.Validate()
                    myBindingSourceBillingDetails_ADB.EndEdit()
                    If myDataSetBillingDetails_ADB.HasChanges Then
                        ' All staged rows go out in one Update. The GROUP BY below reads the
                        ' table, not the data set, so it must come after this save.
                        myAdapterBillingDetails_ADB.Update(myDataSetBillingDetails_ADB.Tables(0))  'save record
                    End If
                    Application.DoEvents()

                    'save in trantype
                    RecCtr = 0
                    SaveCount = 0
                    ProgressBar1.Value = 0

                    ' The same per-client summary as in ImportBilling_Text2, used here to create
                    ' one transaction-detail row per client instead of filling the grid.
                    myCmd.CommandText = "SELECT client_code, client_name , sum(total_bill) as total_bill FROM trandet_billing_adb GROUP BY client_code"
                    da.SelectCommand = myCmd
                    da.Fill(dt)
                    With dt
                        If .Rows.Count > 0 Then
                            ' RecTot is reset to the client count, so the progress bar restarts at
                            ' 0 for this stage.
                            RecTot = .Rows.Count
                            For currCtr = 0 To .Rows.Count - 1
                                CurrClientCode = .Rows(currCtr).Item("client_code")
                                name = .Rows(currCtr).Item("client_name")
                                total_bill = .Rows(currCtr).Item("total_bill")

                                'check if it is in account_register
                                idclient = ""
                                ' idclient is stored exactly as Get_IDClient returns it; this code
                                ' adds no check for a missing client.
                                idclient = Get_IDClient(CurrClientCode)

                                ' Each client row is created under the current IDTran with
                                ' total_bill equal to the client's summed bill, and with payment
                                ' and difference at 0.
                                myRow = myDataSetTranDet.Tables(0).NewRow
                                myRow.Item("idtran") = IDTran
                                myRow.Item("client_code") = CurrClientCode
                                myRow.Item("account_name") = name
                                myRow.Item("total_bill") = total_bill
                                myRow.Item("payment") = 0
                                myRow.Item("difference") = 0
                                myRow.Item("idclient") = idclient
                                myDataSetTranDet.Tables(0).Rows.Add(myRow)

                                RecCtr += 1
                                SaveCount += 1
                                ProgressBar1.Value = (RecCtr / RecTot) * 100
                                If SaveCount = 100 Then
                                    SaveCount = 0
                                    Application.DoEvents()
                                End If

                            Next
                        End If
                    End With
                    'save transaction
                    lblStatus.Text = "Saving data client list..."
                    Application.DoEvents()
                    Me.Validate()
                    myBindingSourceTranDet.EndEdit()
                    ' One Update saves all the new client rows. The next stage reads
                    ' idtrandet_billing from myDataSetTranDet.Tables(0), so it depends on those
                    ' rows carrying that key after RefreshData.
                    myAdapterTranDet.Update(myDataSetTranDet.Tables(0)) 'save record
                    RefreshData()

                    RecCtr = 0
                    SaveCount = 0
                    ProgressBar1.Value = 0

                    lblStatus.Text = "Creating the details..."
                    Application.DoEvents()

                    'create detail
                    FillData_Billing()

                    ' Loops over every row in myDataSetTranDet.Tables(0) as it stands after the
                    ' refresh, not only the rows added above.
                    With myDataSetTranDet.Tables(0)
                        If .Rows.Count > 0 Then
                            RecTot = .Rows.Count
                            For currCtr = 0 To .Rows.Count - 1
                                ' Each value is converted to String on assignment. A DBNull in
                                ' idtrandet_billing, idclient or client_code throws and ends the
                                ' run in the Catch.
                                btran = .Rows(currCtr).Item("idtrandet_billing")
                                idclient = .Rows(currCtr).Item("idclient")
                                CurrClientCode = .Rows(currCtr).Item("client_code")

                                'billing detail
                                myCmd.CommandText = "SELECT tran_code, principal, interest, loan_ref, fines, arrear_interest, arrear_principal " & _
                                                      "FROM trandet_billing_adb " & _
                                                      "WHERE client_code=@client_code"
                                ' The same command is reused for every client, so the old
                                ' parameter is cleared first; otherwise @client_code would be
                                ' added again on each pass.
                                myCmd.Parameters.Clear()
                                myCmd.Parameters.AddWithValue("@client_code", CurrClientCode)
                                myCmd.ExecuteNonQuery()
                                ' dt still holds the client summary from the earlier query. Clear
                                ' drops those rows, and da, whose SelectCommand is still myCmd,
                                ' refills dt with this client's staged lines. Clear keeps the
                                ' columns, so dt carries both column sets, but only the detail
                                ' columns are read below.
                                dt.Clear()
                                da.Fill(dt)
                                With dt
                                    If .Rows.Count > 0 Then
                                        For detCtr = 0 To .Rows.Count - 1
                                            billing = .Rows(detCtr).Item("principal")
                                            nInterest = .Rows(detCtr).Item("interest")
                                            nFines = .Rows(detCtr).Item("fines")
                                            nArrear_interest = .Rows(detCtr).Item("arrear_interest")
                                            nArrear_principal = .Rows(detCtr).Item("arrear_principal")
                                            code = .Rows(detCtr).Item("tran_code")
                                            ' Pads the loan reference to eight characters, so
                                            ' "1234" becomes "00001234"; a longer value keeps its
                                            ' last eight characters. Check_LoanItems is called
                                            ' with this padded form.
                                            loan_ref = Microsoft.VisualBasic.Right("00000000" & .Rows(detCtr).Item("loan_ref"), 8)
                                            ' The tran code picks the target. DT, SA and SC each
                                            ' post one row to an account register found under a
                                            ' fixed idgl4, and LR posts to a loan. Any other code
                                            ' adds nothing and shows no message.
                                            Select Case code
                                                Case "DT"
                                                    Dim myAR As New ModuleStructures.ACCOUNT_REGISTER_ITEMS
                                                    idgl4 = "407"
                                                    ' A blank idaccount_register means no register was
                                                    ' found under that idgl4, so the client code is
                                                    ' reported in a message and nothing is posted.
                                                    myAR = Get_AccountRegister(idclient, idgl4)
                                                    If myAR.idaccount_register <> "" Then
                                                        ' Creates one row for the whole amount. arrears and
                                                        ' current_billing stay 0, and idloan is DBNull
                                                        ' because the row targets an account register.
                                                        myRow = myDataSetBillingDetails.Tables(0).NewRow
                                                        myRow.Item("idtrandet_billing") = btran
                                                        myRow.Item("idloan") = DBNull.Value
                                                        myRow.Item("idaccount_register") = myAR.idaccount_register
                                                        myRow.Item("idtran") = IDTran
                                                        myRow.Item("idgl4") = idgl4
                                                        myRow.Item("idclient") = idclient
                                                        myRow.Item("arrears") = 0
                                                        myRow.Item("current_billing") = 0
                                                        myRow.Item("billing") = billing
                                                        myRow.Item("payment") = 0
                                                        myDataSetBillingDetails.Tables(0).Rows.Add(myRow)
                                                    Else
                                                        MsgBox("Damayan Not found =" & CurrClientCode, MsgBoxStyle.Information)
                                                    End If
                                                ' Follows the DT pattern with idgl4 "9" and its own
                                                ' message.
                                                Case "SA"
                                                    Dim myAR As New ModuleStructures.ACCOUNT_REGISTER_ITEMS
                                                    idgl4 = "9"
                                                    myAR = Get_AccountRegister(idclient, idgl4)
                                                    If myAR.idaccount_register <> "" Then
                                                        myRow = myDataSetBillingDetails.Tables(0).NewRow
                                                        myRow.Item("idtrandet_billing") = btran
                                                        myRow.Item("idloan") = DBNull.Value
                                                        myRow.Item("idaccount_register") = myAR.idaccount_register
                                                        myRow.Item("idtran") = IDTran
                                                        myRow.Item("idgl4") = idgl4
                                                        myRow.Item("idclient") = idclient
                                                        myRow.Item("arrears") = 0
                                                        myRow.Item("current_billing") = 0
                                                        myRow.Item("billing") = billing
                                                        myRow.Item("payment") = 0
                                                        myDataSetBillingDetails.Tables(0).Rows.Add(myRow)
                                                    Else
                                                        MsgBox("Savings Not found =" & CurrClientCode, MsgBoxStyle.Information)
                                                    End If
                                                ' Follows the DT pattern with idgl4 "82" and its own
                                                ' message.
                                                Case "SC"
                                                    Dim myAR As New ModuleStructures.ACCOUNT_REGISTER_ITEMS
                                                    idgl4 = "82"
                                                    myAR = Get_AccountRegister(idclient, idgl4)
                                                    If myAR.idaccount_register <> "" Then
                                                        myRow = myDataSetBillingDetails.Tables(0).NewRow
                                                        myRow.Item("idtrandet_billing") = btran
                                                        myRow.Item("idloan") = DBNull.Value
                                                        myRow.Item("idaccount_register") = myAR.idaccount_register
                                                        myRow.Item("idtran") = IDTran
                                                        myRow.Item("idgl4") = idgl4
                                                        myRow.Item("idclient") = idclient
                                                        myRow.Item("arrears") = 0
                                                        myRow.Item("current_billing") = 0
                                                        myRow.Item("billing") = billing
                                                        myRow.Item("payment") = 0
                                                        myDataSetBillingDetails.Tables(0).Rows.Add(myRow)
                                                    Else
                                                        MsgBox("Share Not found =" & CurrClientCode, MsgBoxStyle.Information)
                                                    End If
                                                Case "LR"
                                                    Dim myLI As New ModuleStructures.LOAN_ITEMS

                                                    ' When the returned idloan is blank, the whole LR
                                                    ' line is skipped without a message.
                                                    myLI = Check_LoanItems(loan_ref)
                                                    If myLI.idloan <> "" Then
                                                        ' The principal row is added for every loan that is
                                                        ' found, even when principal is 0. It is posted
                                                        ' under the loan's own idgl4, with
                                                        ' idaccount_register set to DBNull.
                                                        myRow = myDataSetBillingDetails.Tables(0).NewRow
                                                        myRow.Item("idtrandet_billing") = btran
                                                        myRow.Item("idloan") = myLI.idloan
                                                        myRow.Item("idaccount_register") = DBNull.Value
                                                        myRow.Item("idtran") = IDTran
                                                        myRow.Item("idgl4") = myLI.idgl4
                                                        myRow.Item("idclient") = idclient
                                                        myRow.Item("arrears") = 0
                                                        myRow.Item("current_billing") = 0
                                                        myRow.Item("billing") = billing
                                                        myRow.Item("payment") = 0
                                                        myDataSetBillingDetails.Tables(0).Rows.Add(myRow)

                                                        ' Each extra amount gets its own row only when it is
                                                        ' positive. For example, principal 500, interest 20,
                                                        ' fines 0, arrear interest 5 and arrear principal 0
                                                        ' give three rows: 500 under the loan's idgl4, 20
                                                        ' under interest_code, and 5 under interest_code
                                                        ' with arrears also set to 5.
                                                        If nArrear_principal > 0 Then
                                                            'rem loan
                                                            myRow = myDataSetBillingDetails.Tables(0).NewRow
                                                            myRow.Item("idtrandet_billing") = btran
                                                            myRow.Item("idloan") = myLI.idloan
                                                            myRow.Item("idaccount_register") = DBNull.Value
                                                            myRow.Item("idtran") = IDTran
                                                            myRow.Item("idgl4") = myLI.idgl4
                                                            myRow.Item("idclient") = idclient
                                                            ' Arrear rows set both arrears and billing to the
                                                            ' amount. That is the only difference from a current
                                                            ' row with the same idgl4.
                                                            myRow.Item("arrears") = nArrear_principal
                                                            myRow.Item("current_billing") = 0
                                                            myRow.Item("billing") = nArrear_principal
                                                            myRow.Item("payment") = 0
                                                            myDataSetBillingDetails.Tables(0).Rows.Add(myRow)
                                                        End If

                                                        If nInterest > 0 Then
                                                            ' Interest rows use the loan's interest_code as
                                                            ' their idgl4. Without that code, the amount is
                                                            ' reported by loan title and dropped.
                                                            If myLI.interest_code <> "" Then
                                                                myRow = myDataSetBillingDetails.Tables(0).NewRow
                                                                myRow.Item("idtrandet_billing") = btran
                                                                myRow.Item("idloan") = myLI.idloan
                                                                myRow.Item("idaccount_register") = DBNull.Value
                                                                myRow.Item("idtran") = IDTran
                                                                myRow.Item("idgl4") = myLI.interest_code
                                                                myRow.Item("idclient") = idclient
                                                                myRow.Item("arrears") = 0
                                                                myRow.Item("current_billing") = 0
                                                                myRow.Item("billing") = nInterest
                                                                myRow.Item("payment") = 0
                                                                myDataSetBillingDetails.Tables(0).Rows.Add(myRow)
                                                            Else
                                                                MsgBox("Interest Not found =" & myLI.loan_title, MsgBoxStyle.Information)
                                                            End If
                                                        End If
                                                        ' Arrear interest posts under the same interest_code
                                                        ' as current interest; only the arrears value tells
                                                        ' the two apart.
                                                        If nArrear_interest > 0 Then
                                                            If myLI.interest_code <> "" Then
                                                                myRow = myDataSetBillingDetails.Tables(0).NewRow
                                                                myRow.Item("idtrandet_billing") = btran
                                                                myRow.Item("idloan") = myLI.idloan
                                                                myRow.Item("idaccount_register") = DBNull.Value
                                                                myRow.Item("idtran") = IDTran
                                                                myRow.Item("idgl4") = myLI.interest_code
                                                                myRow.Item("idclient") = idclient
                                                                myRow.Item("arrears") = nArrear_interest
                                                                myRow.Item("current_billing") = 0
                                                                myRow.Item("billing") = nArrear_interest
                                                                myRow.Item("payment") = 0
                                                                myDataSetBillingDetails.Tables(0).Rows.Add(myRow)
                                                            Else
                                                                MsgBox("Interest Not found =" & myLI.loan_title, MsgBoxStyle.Information)
                                                            End If
                                                        End If
                                                        ' Fines post under fines_code; if that code is
                                                        ' blank, the amount is reported and dropped.
                                                        If nFines > 0 Then
                                                            If myLI.fines_code <> "" Then
                                                                myRow = myDataSetBillingDetails.Tables(0).NewRow
                                                                myRow.Item("idtrandet_billing") = btran
                                                                myRow.Item("idloan") = myLI.idloan
                                                                myRow.Item("idaccount_register") = DBNull.Value
                                                                myRow.Item("idtran") = IDTran
                                                                myRow.Item("idgl4") = myLI.fines_code
                                                                myRow.Item("idclient") = idclient
                                                                myRow.Item("arrears") = 0
                                                                myRow.Item("current_billing") = 0
                                                                myRow.Item("billing") = nFines
                                                                myRow.Item("payment") = 0
                                                                myDataSetBillingDetails.Tables(0).Rows.Add(myRow)
                                                            Else
                                                                MsgBox("Fines Not found =" & myLI.loan_title, MsgBoxStyle.Information)
                                                            End If
                                                        End If
                                                    End If
                                            End Select
                                        Next
                                    End If
                                End With

                                ' Progress in this stage counts clients, not staged lines.
                                RecCtr += 1
                                SaveCount += 1
                                ProgressBar1.Value = (RecCtr / RecTot) * 100
                                If SaveCount = 100 Then
                                    SaveCount = 0
                                    Application.DoEvents()
                                End If
                            Next

                            'save details
                            lblStatus.Text = "Saving details..."
                            Application.DoEvents()
                            ' All billing-detail rows from every client are saved in one Update
                            ' after the loop. A failure inside the loop therefore saves none of
                            ' them, while the client rows saved earlier remain.
                            Me.Validate()
                            myBindingSourceBillingDetails.EndEdit()
                            myAdapterBillingDetails.Update(myDataSetBillingDetails.Tables(0)) 'save record
                        End If

                    End With

                    ' Only reached when every stage finished without throwing.
                    lblStatus.Text = "Done."
                    Application.DoEvents()
                End If

            End With

            Exit Sub

        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        Finally
            ' The Finally cleanup matches ImportBilling_Text2's, with the reader closed first.
            If FileReader IsNot Nothing Then FileReader.Close()
            lDisplay_Details = True
            Cursor = Cursors.Default
            TableLayoutPanel2.Enabled = True
            dt.Dispose()
            da.Dispose()
            myCmd.Dispose()
        End Try

    End Sub


    ''' <summary>
    ''' Inserts one row into trandet_not_found on the form's shared myConn, which must already be
    ''' open. Errors are shown in a message box and swallowed, so a caller can't tell whether the
    ''' row was written. The command is disposed in Finally either way.
    ''' </summary>
    Sub Insert_Not_found(ByVal idtran As String, ByVal code As String, ByVal name As String, ByVal payment As Double)

        Dim myCmd As New MySqlCommand

        Try
            myCmd.Connection = myConn
            ' Uses MySQL's INSERT ... SET form, which names each column beside its value. The
            ' values are passed as parameters, so a name containing quotes needs no escaping.
            myCmd.CommandText = "INSERT INTO trandet_not_found SET idtran=@idtran,code=@code,name=@name,payment=@payment"
            myCmd.Parameters.AddWithValue("@idtran", idtran)
            myCmd.Parameters.AddWithValue("@code", code)
            myCmd.Parameters.AddWithValue("@name", name)
            myCmd.Parameters.AddWithValue("@payment", payment)
            myCmd.ExecuteNonQuery()
            Exit Sub

        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        Finally
            myCmd.Dispose()
        End Try

    End Sub


End Class
