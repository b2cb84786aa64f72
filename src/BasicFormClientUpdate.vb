' Assigns client types to the current project's clients and lists the clients of one type. Types
' can be set by importing a tab-delimited text file of client codes, or all of them can be cleared
' at once. The client type combo is filled at load, and its selected value is both the filter for
' Show and the type an import writes. Show and import share one adapter and data set: Show loads
' the selected type's clients into the navigator-bound grid, while import reloads all project
' clients through an adapter that can update, then saves each matched line's row. Unmatched codes
' collect in the second grid.
Imports System.IO
Imports MySql.Data
Imports MySql.Data.MySqlClient
Public Class BasicFormClientUpdate
    Dim myAdapterClient As New MySqlDataAdapter
    Dim myDataSetClient As New DataSet
    Dim myBindingSourceClient As New BindingSource

    ''' <summary>
    ''' Holds only the client type list that feeds the combo box.
    ''' </summary>
    Dim myDataSetClient_Type As New DataSet
    ''' <summary>
    ''' Collects the code and name of every imported line whose client code was not found. It is
    ''' shown in the second grid.
    ''' </summary>
    Dim myDataSetClient_NotFound As New dsAccountBalance

    Dim AddRight As Boolean = False
    Dim fSelectDocumentUsed As New frmSelectDocumentUsed
    Dim fSelectGL As New frmSelectGL

    Dim DocType_ID As String = ""
    Dim IDDoc_num As String = ""
    Dim idgl4_FindInterest As String = ""
    Dim idgl4_ReplaceInterest As String = ""

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmBillingChangeInterest_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AddRight = GetAddRight(gsUserID, "TRANSACTION-BILLING")
        DocType_ID = GetDocTypeID("CASH COLLECTION")

        FillDataClient_Client_Type()

    End Sub

    Private Sub BasicForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            ' Lets the form finish painting once it first appears.
            Application.DoEvents()
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Swaps in the adapter that has an UpdateCommand and reloads every client of the project, so
    ''' ImportClientType can write types back row by row. Any error is rethrown to the import's
    ''' handler, which shows it and re-enables the panel.
    ''' </summary>
    Private Sub FillData()
        Try
            myAdapterClient = CreateAdapterCommands_ClientUpdate()
            ' Clearing first keeps Tables(0) as the freshly filled client table instead of a
            ' leftover from an earlier Show.
            myDataSetClient.Tables.Clear()

            myAdapterClient.SelectCommand.Parameters("@idproject").Value = ProjectID

            myAdapterClient.Fill(myDataSetClient, 0)

            myBindingSourceClient.DataSource = myDataSetClient.Tables(0)
            ' The first grid and the navigator are unbound while the full client list is loaded
            ' for matching. Only the not-found list stays visible.
            BindingNavigator1.BindingSource = Nothing
            DataGridView1.DataSource = Nothing


            DataGridView2.DataSource = myDataSetClient_NotFound.Tables(0)

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the shared adapter and data set with clients of the selected type, including the
    ''' joined type name. The results are bound to the first grid and the navigator. This adapter
    ''' has no UpdateCommand, which is why an import reloads through FillData first.
    ''' </summary>
    Private Sub FillDataShow()
        Try
            myAdapterClient = CreateAdapterCommands_ClientType()
            myDataSetClient.Tables.Clear()

            myAdapterClient.SelectCommand.Parameters("@idproject").Value = ProjectID
            myAdapterClient.SelectCommand.Parameters("@idclient_type").Value = ComboBoxClientType.SelectedValue
            myAdapterClient.Fill(myDataSetClient, 0)

            myBindingSourceClient.DataSource = myDataSetClient.Tables(0)
            BindingNavigator1.BindingSource = myBindingSourceClient
            DataGridView1.DataSource = myBindingSourceClient

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonShow_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonShow.Click
        FillDataShow()
    End Sub

    ''' <summary>
    ''' Builds the adapter for the import. The UpdateCommand takes idclient and idclient_type from
    ''' each changed row's columns, so Update writes only the type column.
    ''' </summary>
    Private Function CreateAdapterCommands_ClientUpdate() As MySqlDataAdapter
        Dim adapter As New MySqlDataAdapter

        adapter.SelectCommand = New MySqlCommand("SELECT c.idclient, c.client_code, c.idclient_type " & _
                                                 "FROM client c " & _
                                                 "WHERE c.idproject=@idproject ", myConn)

        adapter.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")

        adapter.UpdateCommand = New MySqlCommand("UPDATE client SET idclient_type=@idclient_type WHERE idclient=@idclient", myConn)
        adapter.UpdateCommand.Parameters.Add("@idclient", MySqlDbType.Int16, 2, "idclient")
        adapter.UpdateCommand.Parameters.Add("@idclient_type", MySqlDbType.Int16, 2, "idclient_type")

        Return adapter
    End Function

    Private Function CreateAdapterCommands_ClientType() As MySqlDataAdapter
        Dim adapter As New MySqlDataAdapter

        adapter.SelectCommand = New MySqlCommand("SELECT c.idclient, c.client_code, c.account_name, ct.client_type, c.idclient_type " & _
                                                     "FROM client c " & _
                                                     "LEFT JOIN client_type ct ON c.idclient_type=ct.idclient_type " & _
                                                     "WHERE c.idproject=@idproject AND c.idclient_type=@idclient_type ", myConn)

        adapter.SelectCommand.Parameters.Add("@idproject", MySqlDbType.Int16, 2, "idproject")
        adapter.SelectCommand.Parameters.Add("@idclient_type", MySqlDbType.Int16, 2, "idclient_type")


        Return adapter
    End Function

    ''' <summary>
    ''' Loads every client type into the combo box, shown by name and valued by id. Errors are shown
    ''' and leave the combo unfilled.
    ''' </summary>
    Private Sub FillDataClient_Client_Type()

        Dim myData As New DataTable
        Dim myAdapter As New MySqlDataAdapter
        Dim myCommand As New MySqlCommand

        Try
            myCommand.Connection = myConn
            myCommand.CommandText = "SELECT idclient_type, client_type FROM client_type"
            myData.Clear()

            myAdapter.SelectCommand = myCommand
            myDataSetClient_Type.Tables.Clear()
            myAdapter.Fill(myDataSetClient_Type)

            ComboBoxClientType.DataSource = myDataSetClient_Type.Tables(0)
            ComboBoxClientType.DisplayMember = "client_type"
            ComboBoxClientType.ValueMember = "idclient_type"
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myData.Dispose()
            myAdapter.Dispose()
            myCommand.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Reads the chosen file line by line. For each line, it takes the client code and name from
    ''' the tab-separated columns whose zero-based positions are set in the two numeric boxes. Each
    ''' found code gets the selected type, saved at once; the rest are listed.
    ''' </summary>
    Private Sub ImportClientType()
        Dim ClientCodeIndex As Integer
        Dim ClientNameIndex As Integer
        Dim countTotTrans As Integer = 0
        Dim countTrans As Integer = 0
        Dim myTimeSpan As TimeSpan
        Dim newDateTime As Date
        Dim idclient_type As String
        ' Elapsed time is measured with the server clock, both here and at each progress update.
        Dim dateStart As Date = GetServerDate()
        Dim tlinecount As Double = 0

        ClientCodeIndex = CInt(NumericUpDownClientCode.Value)
        ClientNameIndex = CInt(NumericUpDownClientName.Value)
        idclient_type = ComboBoxClientType.SelectedValue

        Try
            With OpenFileDialog1
                .Title = "Get Text File"
                .InitialDirectory = My.Settings.CSVPath
                .FileName = ""
                .Filter = "txt files (*.txt)|*.txt"
                .Multiselect = False

                If .ShowDialog = Windows.Forms.DialogResult.OK Then

                    ProgressBar1.Value = 0
                    lblStatus.Text = "Importing ..."
                    Me.Cursor = Cursors.WaitCursor
                    ' Disabling the panel keeps its controls from starting a second import while
                    ' DoEvents processes clicks during the loop.
                    TableLayoutPanel1.Enabled = False
                    Application.DoEvents()

                    ' Emptied so the not-found grid lists only misses from this file.
                    myDataSetClient_NotFound.Tables(0).Clear()
                    FillData()

                    Dim myReader2 As StreamReader = File.OpenText(.FileName)
                    Dim myInput2 As String

                    myInput2 = myReader2.ReadToEnd()
                    ' The file is read once in full only to count lines for the progress
                    ' percentage. With 200 lines, after 50 processed the bar shows 50 / 200 * 100
                    ' = 25.
                    Dim tStringArray As String() = myInput2.Split(New String() {vbCrLf, vbLf, vbCr}, StringSplitOptions.None)
                    tlinecount = tStringArray.Length
                    ' A file ending with a newline splits into one extra empty element. For "a",
                    ' LF, "b", LF, the split gives 3 elements, and the last one is empty, so the
                    ' count drops to 2.
                    If tStringArray(tStringArray.Length - 1) = "" Then tlinecount = tlinecount - 1
                    myReader2.Close()

                    Using myReader As StreamReader = File.OpenText(.FileName)
                    Do While myReader.Peek <> -1
                        Dim myLine As String = myReader.ReadLine
                        Dim myArray() As String = Split(myLine, vbTab)
                        ' A line with fewer columns than either index throws here, which ends the
                        ' import in the Catch block. Rows saved before that line stay saved.
                        Dim myClientCode As String = myArray(ClientCodeIndex)
                        Dim myClientName As String = myArray(ClientNameIndex)

                        Dim rowIndex As Integer = -1
                        With myBindingSourceClient
                            If myDataSetClient.Tables(0).Rows.Count > 0 Then
                                ' Find returns -1 when no row has this code, and the first
                                ' matching position when codes repeat. That position is then used
                                ' as a row index of the table, so the two must stay in the same
                                ' order.
                                rowIndex = .Find("client_code", myClientCode)
                                If rowIndex >= 0 Then
                                    .Position = rowIndex
                                End If
                            End If
                        End With

                        With myDataSetClient.Tables(0)
                            If rowIndex >= 0 Then
                                ' The combo's selected value is written as is. If no type is
                                ' selected, it is Nothing.
                                .Rows(rowIndex).Item("idclient_type") = idclient_type
                                ' Update sends only rows whose state changed and accepts them
                                ' afterwards. Calling it per match saves one client at a time, and
                                ' already-saved rows are not sent again.
                                myAdapterClient.Update(myDataSetClient.Tables(0))
                            Else

                                With myDataSetClient_NotFound.Tables(0)
                                    Dim myRow As DataRow
                                    myRow = .NewRow
                                    myRow("code") = myClientCode
                                    myRow("name") = myClientName
                                    .Rows.Add(myRow)
                                End With

                            End If

                        End With

                        countTotTrans = countTotTrans + 1
                        countTrans = countTrans + 1

                        ' The bar and label refresh every 50 lines rather than every line, which
                        ' also limits the server-date calls to one per 50 lines.
                        If countTrans = 50 Then
                            newDateTime = GetServerDate()
                            myTimeSpan = newDateTime - dateStart

                            ProgressBar1.Value = countTotTrans / tlinecount * 100
                            lblStatus.Text = CStr(ProgressBar1.Value) & "% " & myTimeSpan.ToString
                            Application.DoEvents()

                            countTrans = 0
                        End If
                    Loop
                    myReader.Close()
                    End Using

                    newDateTime = GetServerDate()
                    myTimeSpan = newDateTime - dateStart

                    ' An empty file gives a line count of 0. It is shown as 100 instead of
                    ' dividing by zero.
                    ProgressBar1.Value = If(tlinecount > 0, countTotTrans / tlinecount * 100, 100)
                    lblStatus.Text = CStr(ProgressBar1.Value) & "% Done. " & myTimeSpan.ToString
                    Application.DoEvents()

                End If

            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Runs after success, a cancelled dialog or an error, so the form is always usable
            ' again.
            Me.Cursor = Cursors.Default
            TableLayoutPanel1.Enabled = True

        End Try

    End Sub

    Private Sub ButtonProcess_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonProcess.Click
        ImportClientType()
    End Sub


    ''' <summary>
    ''' Returns True only when the update ran without throwing. Any error is shown here, and False
    ''' is returned.
    ''' </summary>
    Private Function ResetClientType() As Boolean
        Dim bSuccess As Boolean = False
        Dim myCommand As New MySqlCommand

        Try
            myCommand.Connection = myConn
            ' The WHERE clause limits it to client rows in ProjectID, so it clears idclient_type
            ' only on those.
            myCommand.CommandText = "UPDATE client set idclient_type = null WHERE idproject=@idproject"
            myCommand.Parameters.AddWithValue("@idproject", ProjectID)
            myCommand.ExecuteNonQuery()
            bSuccess = True

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myCommand.Dispose()
        End Try

        Return bSuccess
    End Function

    Private Sub ButtonResetClientType_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonResetClientType.Click
        ' Nothing is cleared unless the user answers Yes. A failed reset already showed its own
        ' message, so no success message follows.
        If MsgBox("Reset Client Type", MsgBoxStyle.YesNo + MsgBoxStyle.Information) = vbYes Then
            If ResetClientType() = True Then
                MsgBox("Reset Client type successful.", MsgBoxStyle.Information)
            End If
        End If
    End Sub


End Class
