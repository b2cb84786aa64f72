' Lets the user reassign the client type of the current project's clients from a tab-separated
' text file, list the clients of one type, or clear every type in the project. When the form
' opens, the client types load into a combo box, and its selected value drives both the listing
' and the import. On import, FillData loads all project clients into the shared data set and gives
' the shared adapter an update command. Each file line is then looked up by client code; matched
' rows get the selected type written back at once, and unmatched codes are collected for a second
' grid. ResetClientType nulls the type of every client in the project in one statement.
Imports MySql.Data.MySqlClient
Public Class frmClientUpdateField
    ''' <summary>
    ''' Replaced by each fill method. After FillData it carries the UpdateCommand that
    ''' ImportClientType relies on, while the adapter built by FillDataShow only selects.
    ''' </summary>
    Private myAdapterClient As MySqlDataAdapter = New MySqlDataAdapter
    ''' <summary>
    ''' Shared by FillData and FillDataShow. Each clears its tables before filling, so the result
    ''' always sits at Tables(0) and whichever ran last owns it.
    ''' </summary>
    Private myDataSetClient As DataSet = New DataSet
    Private myBindingSourceClient As New BindingSource

    Private myDataSetClient_Type As DataSet = New DataSet
    ''' <summary>
    ''' Collects file lines whose code matched no client, using the code and name columns of its
    ''' first table. ImportClientType clears it at the start of each run.
    ''' </summary>
    Private myDataSetClient_NotFound As New dsAccountBalance

    Private AddRight As Boolean = False

    Private fSelectDocumentUsed As New frmSelectDocumentUsed
    Private fSelectGL As New frmSelectGL


    Dim DocType_ID As String = ""
    Dim IDDoc_num As String = ""


    Private idgl4_FindInterest As String = ""
    Private idgl4_ReplaceInterest As String = ""


    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills the type combo box before the user can pick a type for listing or import.
    ''' </summary>
    Private Sub frmBillingChangeInterest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        AddRight = GetAddRight(gsUserID, "TRANSACTION-BILLING")
        DocType_ID = GetDocTypeID("CASH COLLECTION")

        FillDataClient_Client_Type()

    End Sub

    Private Sub BasicForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Try
            ' Lets pending paint messages run so the form is fully drawn right after it appears.
            System.Windows.Forms.Application.DoEvents()
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Loads every client of the project for matching and unhooks the navigator and first grid, so
    ''' the import's row edits are not displayed while it runs; the not-found table is bound to the
    ''' second grid. Errors are rethrown so the caller's handler reports them and restores the form.
    ''' </summary>
    Private Sub FillData()
        Try
            myAdapterClient = CreateAdapterCommands_ClientUpdate()
            myDataSetClient.Tables.Clear()
            myAdapterClient.SelectCommand.Parameters("@idproject").Value = ProjectID
            myAdapterClient.Fill(myDataSetClient, 0)

            myBindingSourceClient.DataSource = myDataSetClient.Tables(0)

            BindingNavigator1.BindingSource = Nothing
            DataGridView1.DataSource = Nothing
            DataGridView2.DataSource = myDataSetClient_NotFound.Tables(0)

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Lists the project's clients whose type id equals the combo box selection, adds the type
    ''' name, and binds the result to the navigator and first grid.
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

    Private Sub ButtonShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonShow.Click
        FillDataShow()
    End Sub

    ''' <summary>
    ''' Builds the adapter used by the import. The select reads the id, code and type of each
    ''' project client, and the update maps its parameters to the idclient and idclient_type columns
    ''' so Update writes each modified row back by id.
    ''' </summary>
    Private Function CreateAdapterCommands_ClientUpdate() As MySqlDataAdapter
        CreateAdapterCommands_ClientUpdate = New MySqlDataAdapter
        CreateAdapterCommands_ClientUpdate.SelectCommand = New MySqlCommand _
        ("SELECT c.idclient, c.client_code, c.idclient_type " & _
         "FROM client c " & _
         "WHERE c.idproject=@idproject ", _
         myConn)
        CreateAdapterCommands_ClientUpdate.SelectCommand.Parameters.Add _
            ("@idproject", MySqlDbType.Int16, 2, "idproject")

        CreateAdapterCommands_ClientUpdate.UpdateCommand = New MySqlCommand _
        ("UPDATE client SET idclient_type=@idclient_type WHERE idclient=@idclient", _
           myConn)
        CreateAdapterCommands_ClientUpdate.UpdateCommand.Parameters.Add _
            ("@idclient", MySqlDbType.Int16, 2, "idclient")
        CreateAdapterCommands_ClientUpdate.UpdateCommand.Parameters.Add _
            ("@idclient_type", MySqlDbType.Int16, 2, "idclient_type")

    End Function

    ''' <summary>
    ''' Select-only adapter. The LEFT JOIN keeps a client whose type id has no client_type row,
    ''' leaving client_type null for it.
    ''' </summary>
    Private Function CreateAdapterCommands_ClientType() As MySqlDataAdapter
        CreateAdapterCommands_ClientType = New MySqlDataAdapter
        CreateAdapterCommands_ClientType.SelectCommand = New MySqlCommand _
        ("SELECT c.idclient, c.client_code, c.account_name, ct.client_type, c.idclient_type " & _
         "FROM client c LEFT JOIN client_type ct ON c.idclient_type=ct.idclient_type " & _
         "WHERE c.idproject=@idproject AND c.idclient_type=@idclient_type ", _
         myConn)
        CreateAdapterCommands_ClientType.SelectCommand.Parameters.Add _
            ("@idproject", MySqlDbType.Int16, 2, "idproject")
        CreateAdapterCommands_ClientType.SelectCommand.Parameters.Add _
            ("@idclient_type", MySqlDbType.Int16, 2, "idclient_type")

    End Function

    ''' <summary>
    ''' Shows type names in the combo box while SelectedValue returns the type id. The local table,
    ''' adapter and command are disposed whether or not the fill fails.
    ''' </summary>
    Private Sub FillDataClient_Client_Type()

        Dim myDataTable As New DataTable
        Dim myDataSet As New DataSet
        Dim myAdapter As New MySqlDataAdapter
        Dim Command As New MySqlCommand

        Try

            Command.Connection = myConn
            Command.CommandText = "SELECT idclient_type, client_type FROM client_type"

            myDataTable.Clear()

            myAdapter.SelectCommand = Command
            myDataSetClient_Type.Tables.Clear()

            myAdapter.Fill(myDataSetClient_Type)

            ComboBoxClientType.DataSource = myDataSetClient_Type.Tables(0)
            ComboBoxClientType.DisplayMember = "client_type"
            ComboBoxClientType.ValueMember = "idclient_type"


        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myDataTable.Dispose()
            myAdapter.Dispose()
            Command.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Column numbers come from the two numeric controls and are zero-based indexes into each
    ''' tab-split line; for example, code column 0 and name column 2 read the first and third
    ''' fields.
    ''' </summary>
    Private Sub ImportClientType()
        Dim ClientTypeCodeColNo As Integer
        Dim ClientTypeNameColNo As Integer
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim myTimeSpan As TimeSpan
        Dim ServerDateCurrent As Date
        Dim ClientTypeSelect As String
        ' Elapsed time is measured on the server clock, taken here and again at each progress
        ' update.
        Dim ServerDateStart As Date = GetServerDate()

        Dim RecordCount As Double = 0
        ClientTypeCodeColNo = CInt(NumericUpDownClientCode.Value)
        ClientTypeNameColNo = CInt(NumericUpDownClientName.Value)
        ClientTypeSelect = ComboBoxClientType.SelectedValue

        Try
            With Me.OpenFileDialog1
                .Title = "Get Text File"
                .InitialDirectory = My.Settings.CSVPath
                .FileName = ""
                .Filter = "txt files (*.txt)|*.txt"
                .Multiselect = False

                If .ShowDialog() = Windows.Forms.DialogResult.OK Then

                    Dim myFileStream As IO.StreamReader
                    Dim myStreamReader As IO.StreamReader

                    Dim strLine As String
                    Dim strArray() As String

                    Dim strAccountNo As String
                    Dim strAccountName As String

                    Dim RowNo As Integer
                    Dim myRow As DataRow

                    ProgressBar1.Value = 0
                    lblStatus.Text = "Importing ..."
                    Me.Cursor = Cursors.WaitCursor
                    TableLayoutPanel1.Enabled = False

                    System.Windows.Forms.Application.DoEvents()
                    myDataSetClient_NotFound.Tables(0).Clear()
                    ' Must run before the loop, because it reloads the clients and leaves
                    ' myAdapterClient holding the UpdateCommand used for each match.
                    FillData()

                    ' This first pass only counts lines for the progress bar; the file is opened
                    ' again below for processing.
                    myStreamReader = IO.File.OpenText(.FileName)
                    Dim str As String = myStreamReader.ReadToEnd()
                    ' The split is on CR+LF, LF and CR, and blank lines are kept, so the count
                    ' used as the 100% mark matches the lines that ReadLine returns.
                    Dim strArray2() As String = str.Split(New String() {vbCrLf, vbLf, vbCr}, StringSplitOptions.None)

                    ' CR+LF is listed first so a Windows line break counts once. A text ending in
                    ' a line break leaves an empty last element, which is dropped: "a" LF "b" LF
                    ' splits into three and counts 2, and an empty file splits into one and counts
                    ' 0.
                    RecordCount = CDbl(strArray2.Length)
                    If str.Length = 0 OrElse str.EndsWith(vbLf) OrElse str.EndsWith(vbCr) Then RecordCount -= 1

                    myStreamReader.Close()

                    myFileStream = IO.File.OpenText(.FileName)
                    Try

                    ' Peek returns -1 at end of file, so the loop runs once per line ReadLine
                    ' returns, blank lines included.
                    Do While myFileStream.Peek <> -1
                        strLine = myFileStream.ReadLine()
                        ' A line with fewer fields than either column number makes the indexing
                        ' below throw, which ends the import with a message; rows already updated
                        ' stay written.
                        strArray = Split(strLine, vbTab)

                        strAccountNo = strArray(ClientTypeCodeColNo)
                        strAccountName = strArray(ClientTypeNameColNo)

                        RowNo = -1
                        With myBindingSourceClient
                            If myDataSetClient.Tables(0).Rows.Count > 0 Then
                                ' Find returns the list index of the first row whose client_code
                                ' equals the text, or -1. That index is used on Tables(0).Rows,
                                ' since the binding source lists that table with no sort or filter
                                ' set here.
                                RowNo = .Find("client_code", strAccountNo)
                                If RowNo >= 0 Then
                                    .Position = RowNo

                                End If
                            End If
                        End With

                        With myDataSetClient.Tables(0)
                            If RowNo >= 0 Then ' have data already
                                .Rows(RowNo).Item("idclient_type") = ClientTypeSelect
                                ' Sends the change at once, so each match costs one database round
                                ' trip and earlier matches persist if a later line fails.
                                myAdapterClient.Update(myDataSetClient.Tables(0))
                            Else ' not yet have data 
                                ' Unmatched codes are kept with their names for the second grid;
                                ' nothing is inserted into the database.
                                With myDataSetClient_NotFound.Tables(0)
                                    myRow = .NewRow
                                    myRow.Item("code") = strAccountNo
                                    myRow.Item("name") = strAccountName
                                    .Rows.Add(myRow)
                                End With
                            End If
                        End With

                        i += 1
                        j += 1

                        ' Refreshes the display every 50 lines. With 200 counted lines, i = 50
                        ' gives 25% and i = 100 gives 50%.
                        If j = 50 Then
                            ServerDateCurrent = GetServerDate()
                            myTimeSpan = ServerDateCurrent - ServerDateStart
                            ProgressBar1.Value = CInt(i / RecordCount * 100)
                            lblStatus.Text = CInt(ProgressBar1.Value) & "% " & myTimeSpan.ToString
                            ' Lets the bar and label repaint during the long loop, while the panel
                            ' disabled above keeps its controls from reacting meanwhile.
                            System.Windows.Forms.Application.DoEvents()
                            j = 0
                        End If
                    Loop
                    Finally
                    myFileStream.Close()
                    End Try

                    ServerDateCurrent = GetServerDate()
                    myTimeSpan = ServerDateCurrent - ServerDateStart
                    ' The If avoids dividing by zero when the count is 0 and reports 100% instead.
                    ProgressBar1.Value = If(RecordCount > 0, CInt(i / RecordCount * 100), 100)
                    lblStatus.Text = CInt(ProgressBar1.Value) & "% Done. " & myTimeSpan.ToString
                    System.Windows.Forms.Application.DoEvents()
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Runs after success, cancel or error alike, so the cursor and panel are always
            ' restored.
            Me.Cursor = Cursors.Default
            TableLayoutPanel1.Enabled = True
        End Try

    End Sub


    Private Sub ButtonProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonProcess.Click

        ImportClientType()

    End Sub

    ''' <summary>
    ''' Returns True only when the statement ran without error. On failure it shows the message and
    ''' returns False, which suppresses the success message in the click handler.
    ''' </summary>
    Private Function ResetClientType() As Boolean
        Dim myCommand As New MySqlCommand
        ResetClientType = False

        Try
            myCommand.Connection = myConn
            ' Only the client rows of the current project are cleared.
            myCommand.CommandText = "UPDATE client set idclient_type = null WHERE idproject=@idproject"
            myCommand.Parameters.AddWithValue("@idproject", ProjectID)
            myCommand.ExecuteNonQuery()
            ResetClientType = True
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myCommand.Dispose()
        End Try

    End Function

    Private Sub ButtonResetClientType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonResetClientType.Click

        ' Asks for confirmation first, since the reset cannot be narrowed to one type and touches
        ' every client in the project.
        If MsgBox("Reset Client Type", MsgBoxStyle.YesNo Or MsgBoxStyle.Information) = MsgBoxResult.Yes Then
            If ResetClientType() = True Then
                MsgBox("Reset Client type successful.", MsgBoxStyle.Information)
            End If
        End If
    End Sub
End Class
