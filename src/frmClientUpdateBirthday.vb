' Imports client birthdates for the current project from a tab-separated text file into the client
' table, and collects the file rows whose client code has no match. The import button calls
' ImportClientData, which runs FillData to load the project's clients through an adapter that can
' write birthdates. It then reads the file line by line, locates each code through
' myBindingSourceClient, sets the birthdate and saves it through that adapter. Codes with no match
' go into the not-found dataset, which the print button hands to the report form. The show button
' refills the same shared dataset with a read-only query, and the reset button clears every
' birthdate of the project.
Imports MySql.Data.MySqlClient
Imports MySql.Data
Imports System.IO

Public Class frmClientUpdateBirthday
    'form vars
    Dim myAdapterClient As New MySqlDataAdapter
    Dim myDataSetClient As New DataSet
    Dim myBindingSourceClient As New BindingSource
    Dim myDataSetClient_Type As New DataSet
    ''' <summary>
    ''' Its first table gathers the client_code and combined client_name of file rows with no
    ''' matching client; it is cleared at the start of each import and passed to the report as is.
    ''' </summary>
    Dim myDataSetClient_NotFound As New dsCodeName
    Dim AddRight As Boolean = False
    Dim fSelectDocumentUsed As New frmSelectDocumentUsed
    Dim fSelectGL As New frmSelectGL
    Dim fClientUpdateBirthdateReport As New frmClientUpdateBirthdateReport

    Dim DocType_ID As String = ""
    Dim IDDoc_num As String = ""
    Dim idgl4_FindInterest As String = ""
    Dim idgl4_ReplaceInterest As String = ""

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmBillingChangeInterest_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        AddRight = GetAddRight(gsUserID, "TRANSACTION-BILLING")
        DocType_ID = GetDocTypeID("CASH COLLECTION")
    End Sub

    Private Sub BasicForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            Application.DoEvents()
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub FillData()
        Try
            myAdapterClient = CreateAdapterCommands_ClientUpdate()

            ' The previous query's table is dropped so that table 0 always carries the columns of
            ' the query just run.
            myDataSetClient.Tables.Clear()
            myAdapterClient.SelectCommand.Parameters("@idproject").Value = ProjectID
            myAdapterClient.Fill(myDataSetClient, 0)
            myBindingSourceClient.DataSource = myDataSetClient.Tables(0)

            ' During an import the upper grid and navigator stay unbound, and the lower grid shows
            ' the not-found rows as they are added.
            BindingNavigator1.BindingSource = Nothing
            DataGridView1.DataSource = Nothing

            DataGridView2.DataSource = myDataSetClient_NotFound.Tables(0)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FillDataShow()
        Try
            myAdapterClient = CreateAdapterCommands_ClientType()

            myDataSetClient.Tables.Clear()
            myAdapterClient.SelectCommand.Parameters("@idproject").Value = ProjectID
            myAdapterClient.Fill(myDataSetClient, 0)
            myBindingSourceClient.DataSource = myDataSetClient.Tables(0)

            BindingNavigator1.BindingSource = myBindingSourceClient
            DataGridView1.DataSource = myBindingSourceClient
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonShow_Click(sender As System.Object, e As System.EventArgs) Handles ButtonShow.Click
        FillDataShow()
    End Sub

    Private Function CreateAdapterCommands_ClientUpdate() As MySqlDataAdapter
        Dim myAdapter As MySqlDataAdapter = New MySqlDataAdapter
        ' idclient is selected so that each modified row can supply the @idclient value that the
        ' UpdateCommand maps from that column.
        myAdapter.SelectCommand = New MySqlCommand("SELECT c.client_code, c.account_name, c.birthdate, c.idclient_type ,c.idclient FROM client c WHERE c.idproject=@idproject ", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")

        ' Update sends only rows whose state is modified, writing the row's birthdate back by its
        ' idclient.
        myAdapter.UpdateCommand = New MySqlCommand("UPDATE client SET birthdate=@birthdate WHERE idclient=@idclient", myConn)
        myAdapter.UpdateCommand.Parameters.Add("@idclient", MySqlDbType.Int16, 2, "idclient")
        myAdapter.UpdateCommand.Parameters.Add("@birthdate", MySqlDbType.Date, 20, "birthdate")
        Return myAdapter
    End Function

    Private Function CreateAdapterCommands_ClientType() As MySqlDataAdapter
        Dim myAdapter As MySqlDataAdapter = New MySqlDataAdapter
        ' Only clients that already have a birthdate are listed, and this adapter has no
        ' UpdateCommand, which is why the import reloads through
        ' CreateAdapterCommands_ClientUpdate before saving anything.
        myAdapter.SelectCommand = New MySqlCommand("SELECT c.client_code, c.account_name, c.birthdate FROM client c WHERE c.idproject=@idproject AND NOT isnull(c.birthdate) ", myConn)
        myAdapter.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        Return myAdapter
    End Function

    Private Sub ImportClientData()
        Dim iCode As Integer = 0
        Dim iName As Integer = 0
        Dim iFirstName As Integer = 0
        Dim iBirthdate As Integer = 0

        Dim RowCount As Integer = 0
        Dim CountNum As Integer = 0
        Dim diffDT As TimeSpan
        Dim DTNow As DateTime
        Dim strData As String
        Dim TotalRows As Double = 0

        Dim DTStart As DateTime = GetServerDate()

        ' Each selected index is a zero-based field position within a tab-separated line; with
        ' code 0 and birthdate 3, the line "C001<tab>Doe<tab>John<tab>1980-05-12" gives code C001
        ' and birthdate 1980-05-12. An index of -1 or past the last field throws, which ends the
        ' import in the Catch.
        iCode = ComboBoxClientCode.SelectedIndex
        iName = ComboBoxClientName.SelectedIndex
        iFirstName = ComboBoxClientFirstName.SelectedIndex
        iBirthdate = ComboBoxBirthdate.SelectedIndex
        strData = ""
        Try
            With OpenFileDialog1
                .Title = "Get Text File"
                .InitialDirectory = My.Settings.CSVPath
                .FileName = ""
                .Filter = "txt files (*.txt)|*.txt"
                .Multiselect = False
                If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    ProgressBar1.Value = 0
                    lblStatus.Text = "Importing ..."
                    Me.Cursor = Cursors.WaitCursor
                    TableLayoutPanel1.Enabled = False
                    Application.DoEvents()

                    myDataSetClient_NotFound.Tables(0).Clear()
                    FillData()

                    Dim myString As String
                    ' This first pass only counts the non-empty lines, so the total is known
                    ' before the second pass reads the file again for processing.
                    Dim sr As StreamReader = File.OpenText(.FileName)
                    myString = sr.ReadToEnd
                    Dim wordlines() As String = myString.Split(New String() {vbCrLf, vbLf, vbCr}, StringSplitOptions.RemoveEmptyEntries)
                    TotalRows = wordlines.Length
                    sr.Close()

                    Using svString As StreamReader = File.OpenText(.FileName)
                    Do While svString.Peek <> -1
                        strData = svString.ReadLine
                        Dim wordString() As String = Split(strData, vbTab)
                        Dim temp_Code As String = wordString(iCode)
                        Dim temp_Name As String = wordString(iName)
                        Dim temp_FirstName As String = wordString(iFirstName)
                        Dim temp_Birthdate As String = wordString(iBirthdate)

                        Dim rPos As Integer = -1
                        With myBindingSourceClient
                            If myDataSetClient.Tables(0).Rows.Count > 0 Then
                                ' Find compares client_code with the file value and returns -1
                                ' when no loaded client has that code.
                                rPos = .Find("client_code", temp_Code)
                                If rPos >= 0 Then
                                    .Position = rPos
                                End If
                            End If
                        End With

                        With myDataSetClient.Tables(0)
                            If rPos >= 0 Then
                                ' A birthdate that is not a valid date leaves the row unchanged,
                                ' yet the line still counts as found and is not listed as missing.
                                If IsDate(temp_Birthdate) Then
                                    .Rows(rPos).Item("birthdate") = temp_Birthdate
                                End If
                                ' Update runs after every matched line, so at most the one row
                                ' just changed is sent; any database error stops the rest of the
                                ' file.
                                myAdapterClient.Update(myDataSetClient.Tables(0))
                            Else
                                With myDataSetClient_NotFound.Tables(0)
                                    Dim nrow As DataRow = .NewRow
                                    nrow.Item("client_code") = temp_Code
                                    ' The name is stored as last name, a comma, then first name,
                                    ' e.g. "Doe,John".
                                    nrow.Item("client_name") = temp_Name & "," & temp_FirstName
                                    .Rows.Add(nrow)
                                End With
                            End If
                        End With

                        RowCount = RowCount + 1
                        CountNum = CountNum + 1
                        ' Progress is refreshed once every 50 lines: with 120 lines, after 50 the
                        ' bar shows CInt(50 / 120 * 100) = 42 and the elapsed server time.
                        If CountNum = 50 Then
                            DTNow = GetServerDate()
                            diffDT = DTNow.Subtract(DTStart)
                            ProgressBar1.Value = CInt((RowCount / TotalRows) * 100)
                            lblStatus.Text = ProgressBar1.Value & "% " & diffDT.ToString
                            Application.DoEvents()
                            CountNum = 0
                        End If
                    Loop
                    End Using
                    DTNow = GetServerDate()
                    diffDT = DTNow.Subtract(DTStart)
                    ' An empty file would make TotalRows zero, so the bar is set straight to 100
                    ' instead of dividing by zero.
                    ProgressBar1.Value = If(TotalRows > 0, CInt((RowCount / TotalRows) * 100), 100)
                    lblStatus.Text = ProgressBar1.Value & "% Done. " & diffDT.ToString
                    Application.DoEvents()
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' The cursor and panel are restored here so the form stays usable even when the import
            ' fails partway.
            Me.Cursor = Cursors.Default
            TableLayoutPanel1.Enabled = True
        End Try
    End Sub

    Private Sub ButtonProcess_Click(sender As System.Object, e As System.EventArgs) Handles ButtonProcess.Click
        ImportClientData()
    End Sub

    Private Function ResetClientType() As Boolean
        Dim RunSuccess As Boolean = False

        Dim myCmd As New MySqlCommand
        Try
            myCmd.Connection = myConn
            ' Only the client rows of the current project are cleared.
            myCmd.CommandText = "UPDATE client set birthdate = null WHERE idproject=@idproject"
            myCmd.Parameters.AddWithValue("@idproject", ProjectID)
            ' RunSuccess becomes True only when the statement runs without an exception, which is
            ' what the click handler checks before showing success.
            myCmd.ExecuteNonQuery()
            RunSuccess = True
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myCmd.Dispose()
        End Try

        Return RunSuccess
    End Function

    Private Sub ButtonResetClientType_Click(sender As System.Object, e As System.EventArgs) Handles ButtonResetClientType.Click
        ' DefaultButton2 makes No the default choice, so pressing Enter does not clear the
        ' birthdates.
        If MsgBox("Reset All Client Birthdate. Continue?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Information) = MsgBoxResult.Yes Then
            If ResetClientType() Then
                MsgBox("Reset Client Birthday successful.", MsgBoxStyle.Information)
            End If
        End If
    End Sub

    Private Sub ButtonPrintItems_Click(sender As System.Object, e As System.EventArgs) Handles ButtonPrintItems.Click
        ' The report gets the same dataset instance, so it shows exactly the not-found rows left
        ' by the most recent import.
        fClientUpdateBirthdateReport.dsCodeName_pass = myDataSetClient_NotFound
        fClientUpdateBirthdateReport.ShowDialog()
    End Sub

End Class
