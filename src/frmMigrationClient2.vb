' Lets the user edit the rows of one MySQL-backed table in DataGridViewClient, and load a CSV file
' into a second grid so each of its rows can be inserted into the client table. The Shown event
' builds myAdapter and calls FillData, which binds myDataSet.Tables(0) to the grid and its
' navigator through myBindingSource. Edits reach the database only through myAdapter.Update,
' called from SaveDataTable, CheckforChanges or the delete handler. The CSV side runs in order:
' ButtonGetCSV fills myBindingSourceCSV, ButtonCheckDuplicate and ButtonSearch inspect it, and
' ButtonTransferCSV inserts its rows and reloads the main grid. gbAdminStatus together with
' AddRight decides which of these write actions may run.
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports System.IO

Public Class frmMigrationClient2
    ''' <summary>
    ''' Replaced in the Shown handler by the adapter from CreateAdapterCommands_Client_ALL, so every
    ''' Fill and Update after that point goes through the commands built there.
    ''' </summary>
    Dim myAdapter As New MySqlDataAdapter
    ''' <summary>
    ''' FillData clears this set and refills it with a single table, so Tables(0) is always the
    ''' table shown in DataGridViewClient.
    ''' </summary>
    Dim myDataSet As New DataSet
    Dim myBindingSource As New BindingSource
    ''' <summary>
    ''' Holds the DataView of the loaded CSV; the transfer, duplicate check and search all read the
    ''' CSV rows through this source or its grid.
    ''' </summary>
    Dim myBindingSourceCSV As New BindingSource
    ''' <summary>
    ''' Set once in the Load handler; it is combined with gbAdminStatus by Or, so either flag alone
    ''' enables saving, adding, transferring and truncating.
    ''' </summary>
    Dim AddRight As Boolean = False
    ''' <summary>
    ''' Written only by CheckforChanges and read by FormClosing; True means an update threw, and the
    ''' form stays open instead of losing the edits.
    ''' </summary>
    Dim bSaveFailed As Boolean = False

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        With DataGridViewClient
            .Margin = New Padding(0, 0, 0, 0)
            ' With user adds and deletes switched off, new rows come only from AddNewRecord, which
            ' also fills in the defaults the table needs.
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AlternatingRowsDefaultCellStyle.BackColor = Color.WhiteSmoke
            .BackgroundColor = Color.White
            .BorderStyle = BorderStyle.None
            .CellBorderStyle = DataGridViewCellBorderStyle.Single
            .DefaultCellStyle.SelectionBackColor = Color.PaleGreen
            .DefaultCellStyle.SelectionForeColor = Color.Black
            .GridColor = Color.Silver
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            .ColumnHeadersDefaultCellStyle.BackColor = Color.Gainsboro
            .ColumnHeadersDefaultCellStyle.ForeColor = Color.Black
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            .ColumnHeadersHeight = 20
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
            .RowHeadersDefaultCellStyle.BackColor = Color.White
            .RowHeadersDefaultCellStyle.ForeColor = Color.DimGray
            .RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
            .AllowUserToResizeRows = False
            .RowHeadersWidth = 20
            .RowTemplate.Height = 20
            .EnableHeadersVisualStyles = False
        End With

    End Sub


    ''' <summary>
    ''' Runs the save prompt before the form closes; if the user answers No, the pending changes are
    ''' dropped when the form goes away.
    ''' </summary>
    Private Sub BasicForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        CheckforChanges()
        ' Cancelling here keeps the form open after a failed update, so the message shown by
        ' CheckforChanges can be acted on.
        If bSaveFailed Then e.Cancel = True
    End Sub

    ''' <summary>
    ''' Ctrl+S goes through PerformClick, so the permission check and the success message in
    ''' ButtonSave_Click also apply to the shortcut.
    ''' </summary>
    Private Sub BasicForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        'Add New Record(Ctrl + Down)
        If e.KeyCode = Keys.Down AndAlso e.Modifiers = Keys.Control Then AddNewRecord()

        'Save ( CTRL + S )
        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then ButtonSave.PerformClick()

        'Delete Record ( CTRL + N )
        If e.KeyCode = Keys.N AndAlso e.Modifiers = Keys.Control Then
        End If
    End Sub

    Private Sub BasicForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TableLayoutPanel1.BackColor = Color.Gainsboro
        TableLayoutPanel1.BorderStyle = BorderStyle.None

        LabelTitle.BackColor = Color.Gainsboro
        LabelTitle.ForeColor = Color.Black
        LabelTitle.Padding = New Padding(5)
        LabelTitle.Margin = New Padding(0, 0, 0, 0)
        LabelTitle.Dock = DockStyle.Fill

        ' The add right is looked up for the current user under the key given here; a user with
        ' neither that right nor admin status gets a read-only grid.
        AddRight = GetAddRight(gsUserID, "TRANSACTION-PURCHASE JOURNAL")
        If gbAdminStatus = False AndAlso AddRight = False Then
            DataGridViewClient.ReadOnly = True
        End If
    End Sub

    Private Sub BasicForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Try
            ' DoEvents lets the form finish painting before the fill, which can take a while and
            ' would otherwise hold up the first draw.
            Application.DoEvents()
            myAdapter = CreateAdapterCommands_Client_ALL()
            FillData()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FillData()
        Try
            ' Clearing first stops a second call from piling a duplicate table into the set, so
            ' Tables(0) below stays the freshly filled table "table".
            myDataSet.Tables.Clear()
            myAdapter.Fill(myDataSet, "table")

            ' Rebinding the source, grid and navigator after each fill lets the transfer and
            ' truncate handlers refresh the listing just by calling FillData.
            myBindingSource.DataSource = myDataSet.Tables(0)
            DataGridViewClient.DataSource = myBindingSource
            BindingNavigatorClient.BindingSource = myBindingSource
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#Region "Toolstrip Buttons"
    'Delete Record
    Private Sub ToolStripButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Only administrators may delete; anyone else returns without a prompt.
            If gbAdminStatus = False Then Exit Sub
            ' DefaultButton2 makes No the default answer, so pressing Enter does not delete.
            Dim iResponse As Integer = MsgBox("Do you want to DELETE this item?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, Me.Text)
            If iResponse = vbYes Then
                ' RemoveCurrent only marks the bound row as deleted in the DataSet; the Update
                ' below is what sends the DELETE to the server.
                myBindingSource.RemoveCurrent()
                myBindingSource.EndEdit()
                myAdapter.Update(myDataSet.Tables(0))

                MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#Region "Save"
    ''' <summary>
    ''' Returns nothing to its caller; the outcome reaches FormClosing through bSaveFailed, which is
    ''' reset first so an earlier failure cannot block a later close.
    ''' </summary>
    Private Sub CheckforChanges()
        bSaveFailed = False
        Try
            ' Validate and EndEdit commit the cell and row still being edited, so HasChanges also
            ' counts an edit the user has not yet left.
            Me.Validate()
            myBindingSource.EndEdit()

            'If there are changes
            If myDataSet.HasChanges = True Then
                'Ask if user wants to save changes
                Dim iResponse As Integer = MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Me.Text)
                If iResponse = vbYes Then
                    ' A failure here jumps to the Catch block, and the success message is skipped.
                    myAdapter.Update(myDataSet.Tables(0))
                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End If
            End If
        Catch ex As Exception
            bSaveFailed = True
            ' The exception text is matched by wildcard: any message containing "Column" gets the
            ' empty-column notice and any containing "Duplicate" gets the duplicate notice; every
            ' other message is shown unchanged.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)

            Else
                MsgBox(ex.Message)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when there is nothing to save (no grid rows or no changes) as well as after a
    ''' successful update, and False only when an exception is caught. AddNewRecord and ButtonSave
    ''' rely on that value.
    ''' </summary>
    Private Function SaveDataTable() As Boolean
        SaveDataTable = False
        Try
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            ' With an empty grid, validation and the update are skipped and the function still
            ' reports success.
            If DataGridViewClient.Rows.Count > 0 Then
                Me.Validate()
                myBindingSource.EndEdit()

                'If there are changes
                If myDataSet.HasChanges = True Then
                    myAdapter.Update(myDataSet.Tables(0))

                    'This is the remedy for the Interbase Error "Dynamic SQL Error. A Fleeting Temporary Exception."
                    'It dishes out the generated ID but only works for one instance
                    'So subsequent updates after the first one will cause the same error
                    Dim i As Integer = myBindingSource.Find("idproject", DBNull.Value)
                    ' Only the first row whose idproject is still DBNull after the update gets
                    ' patched; the index from the binding source is used directly as the grid row
                    ' index, and a second update then writes the fetched ID.
                    If i >= 0 Then
                        Dim sID As String = GetLastID()
                        DataGridViewClient.Rows(i).Cells("idproject").Value = sID
                        myBindingSource.EndEdit()
                        myAdapter.Update(myDataSet.Tables(0))
                    End If
                End If
            End If
            ' Reached only when no exception was thrown, so False always means a message has
            ' already been shown to the user.
            SaveDataTable = True
        Catch ex As Exception
            ' Same message matching as CheckforChanges, plus a third case for messages containing
            ' "Out of range".
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Out of range*" Then
                MsgBox("Out of range. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Function


    ''' <summary>
    ''' A click without the admin flag or add right does nothing; with an empty grid there is
    ''' nothing to save and no message appears.
    ''' </summary>
    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        Try
            If (gbAdminStatus Or AddRight) = False Then Exit Sub
            If DataGridViewClient.Rows.Count > 0 Then 'If there are rows
                If SaveDataTable() Then
                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' The Finally block returns focus to the grid whether the save worked, failed or was
            ' skipped.
            DataGridViewClient.Focus()
        End Try
    End Sub

#End Region

    'Add new record
    Private Sub ToolStripButtonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AddNewRecord()
    End Sub

    ''' <summary>
    ''' Saves pending changes before adding, so each new row is the only unsaved row; if the save
    ''' fails, the new row is not created.
    ''' </summary>
    Private Sub AddNewRecord()
        Try
            If (gbAdminStatus Or AddRight) = False Then Exit Sub

            'Save records
            If SaveDataTable() = False Then Exit Sub

            ' Clearing the filter keeps the new row visible, so the MoveLast and the focus on
            ' project_name below land on it.
            myBindingSource.Filter = ""
            'Showall records
            'Add a new row
            Dim myDataRow As DataRow
            ' The new row gets default values: project_name and date_closed null, both date fields
            ' from GetServerDate, both flags False, and the current user in idusers.
            myDataRow = myDataSet.Tables(0).NewRow
            myDataRow("project_name") = System.DBNull.Value
            myDataRow("forward_balance_date") = GetServerDate()
            myDataRow("forward_lock") = False
            myDataRow("date_entered") = GetServerDate()
            myDataRow("closed") = False
            myDataRow("date_closed") = System.DBNull.Value
            myDataRow("idusers") = gsUserID

            myDataSet.Tables(0).Rows.Add(myDataRow)
            ' MoveLast makes the added row current, so CurrentRow.Index below points at it when
            ' the cell is selected.
            myBindingSource.MoveLast()

            DataGridViewClient.Focus()
            DataGridViewClient.CurrentCell = DataGridViewClient.Item("project_name", DataGridViewClient.CurrentRow.Index)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the CSV chosen by the user into DataGridViewCSV, sorted by MEM_CODE, ready for the
    ''' duplicate check, search and transfer.
    ''' </summary>
    Private Sub ButtonGetCSV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGetCSV.Click
        With OpenFileDialog1 'Instantiate File Browser
            .Title = "Get Activation Code"
            .InitialDirectory = My.Settings.CSVPath
            .FileName = ""
            .Filter = "csv files (*.csv)|*.csv"
            .Multiselect = False
            Dim sResult As String = ""
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ' The Jet text driver treats the file's folder as the database and the file name
                ' as a table; HDR=Yes reads the first line as column names, and FMT=Delimited
                ' splits fields on the delimiter.
                Dim sConnCSV As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Path.GetDirectoryName(.FileName) & ";Extended Properties='text;HDR=Yes;FMT=Delimited'"
                Dim oConnectionCSV As New OleDbConnection(sConnCSV)
                Dim oAdapterCSV As OleDbDataAdapter
                Dim oDataSetCSV As New DataSet()

                'Open the file to read from.
                Dim oCommandCSV As OleDbCommand = New OleDbCommand("Select * FROM [" & .SafeFileName & "]", oConnectionCSV)
                Try
                    Application.DoEvents()
                    Me.Cursor = Cursors.WaitCursor

                    ' Fill opens the connection on its own and closes it when done; the whole file
                    ' is read into oDataSetCSV.Tables(0).
                    oAdapterCSV = New OleDbDataAdapter(oCommandCSV)
                    oAdapterCSV.Fill(oDataSetCSV)
                    Dim oDataView As New DataView
                    ' Sorting by MEM_CODE places equal codes next to each other, which the
                    ' adjacent-row check in ButtonCheckDuplicate depends on; a file with no
                    ' MEM_CODE column throws here and the message is shown.
                    oDataView = New DataView(oDataSetCSV.Tables(0), "", "MEM_CODE", DataViewRowState.CurrentRows)

                    myBindingSourceCSV.DataSource = oDataView
                    DataGridViewCSV.DataSource = myBindingSourceCSV
                    BindingNavigatorCSV2.BindingSource = myBindingSourceCSV

                Catch ex As Exception
                    MsgBox(ex.Message)
                Finally
                    ' oAdapterCSV is still Nothing if the failure happened before it was created,
                    ' which is why it is tested before Dispose.
                    If oAdapterCSV IsNot Nothing Then oAdapterCSV.Dispose()
                    oConnectionCSV.Dispose()
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End With
    End Sub

    ''' <summary>
    ''' Inserts one client row per CSV grid row, mapping and cleaning its fields, then reloads the
    ''' main grid. Any exception stops the loop at that row, and rows inserted before it stay in the
    ''' table.
    ''' </summary>
    Private Sub ButtonTransferCSV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTransferCSV.Click
        Dim iMaxRecords As Integer = 0 'Max Records

        Dim iPercentDone As Integer = 0
        Dim iCurrentRecord As Integer = 0
        Dim mySQLCmd As New MySqlCommand
        Try
            If (gbAdminStatus Or AddRight) = False Then Exit Sub
            ' Uses the shared connection myConn, so the connection must already be open when this
            ' runs.
            mySQLCmd.Connection = myConn
            Me.Cursor = Cursors.WaitCursor
            With DataGridViewCSV
                If .RowCount > 0 Then
                    Dim iX As Integer = 0
                    Dim sCode As String = ""
                    Dim sName As String = ""
                    Dim sBirthday As String = ""
                    Dim sMembership As String = ""
                    Dim sSex As String = ""
                    Dim sCivil As String = ""
                    Dim sBusiness As String = ""
                    Dim sOccupation As String = ""
                    Dim sAddress1 As String = ""
                    Dim sCity As String = ""
                    Dim sCountry As String = "PHILIPPINES"
                    Dim sAddress2 As String = ""
                    Dim sTelephone As String = ""
                    Dim sLastname As String = ""
                    Dim sFirstname As String = ""
                    Dim sMidname As String = ""
                    Dim slast3 As String = ""
                    Dim sType As String = "MEMBER"

                    'Get Customer details
                    ProgressBar1.Value = 0
                    ' iMaxRecords counts every grid row, including a new-row placeholder that the
                    ' loop skips. For example, 4 rows with one placeholder give 3 inserts, and the
                    ' bar ends at 3 / 4 * 100 = 75.
                    iMaxRecords = .RowCount
                    For iX = 0 To .RowCount - 1
                        ' The grid's blank entry row holds no data and is skipped without adding
                        ' to iCurrentRecord.
                        If .Rows(iX).IsNewRow Then Continue For
                        'initialize values
                        sCode = ""
                        sName = ""
                        sBirthday = ""
                        sMembership = ""
                        sSex = ""
                        sCivil = ""
                        sBusiness = ""
                        sOccupation = ""
                        sAddress1 = ""
                        sCity = ""
                        sAddress2 = ""
                        sTelephone = ""
                        sLastname = ""
                        sFirstname = ""
                        sMidname = ""
                        slast3 = ""

                        '1-Client Code
                        sCode = CStr(.Rows(iX).Cells("MEM_CODE").Value.ToString.ToUpper) & ""
                        ' Value.ToString works on a DBNull cell as well, giving an empty string,
                        ' so a row with a blank code or name is inserted with empty text.
                        sName = CStr(.Rows(iX).Cells("MEM_NAME").Value.ToString.ToUpper) & ""

                        'Replace ¤,¥ with an ñ
                        sName = Replace(sName, "¤", Chr(209))
                        ' The first three replacements turn each of those characters into
                        ' Chr(209); the last one turns each single quote into a backtick.
                        sName = Replace(sName, "¥", Chr(209))
                        sName = Replace(sName, "?", Chr(209))

                        'Replace ', with `
                        sName = Replace(sName, "'", "`")
                        ' A name with a comma is split at the first comma. For "SMITH, JOHN A.",
                        ' the last name is "SMITH" and the first name is "JOHN A.". A name without
                        ' a comma leaves the last, first and middle fields empty, but account_name
                        ' still gets the whole name.
                        If InStr(1, sName, ",") <> 0 Then
                            sLastname = Trim(Microsoft.VisualBasic.Left(sName, InStr(1, sName, ",") - 1))
                            sFirstname = Trim(Microsoft.VisualBasic.Right(sName, Len(sName) - InStr(1, sName, ",")))
                            If sFirstname <> "" Then
                                ' The test holds only when the first period is the final
                                ' character. For "JOHN A." (7 characters), Right 2 gives "A." for
                                ' the midname and Left 5 gives "JOHN ", with its trailing space
                                ' kept.
                                If InStr(1, sFirstname, ".") = Len(sFirstname) Then
                                    slast3 = Trim(Microsoft.VisualBasic.Right(sFirstname, 2))
                                    sFirstname = Microsoft.VisualBasic.Left(sFirstname, Len(sFirstname) - 2)
                                End If
                            End If
                        End If


                        '2-Birthday
                        If CStr(.Rows(iX).Cells("BIRTHDAY").Value & "") = "" Then
                            ' Appending "" makes a DBNull cell compare as empty, and an empty
                            ' birthday or membership date is stored as the literal "19000101".
                            sBirthday = "19000101"
                        Else
                            sBirthday = CStr(.Rows(iX).Cells("BIRTHDAY").Value)
                        End If

                        '3-Membership
                        If CStr(.Rows(iX).Cells("MEMBERSHIP").Value & "") = "" Then
                            sMembership = "19000101"
                        Else
                            sMembership = CStr(.Rows(iX).Cells("MEMBERSHIP").Value)
                        End If

                        '4-Sex
                        If CStr(.Rows(iX).Cells("SEX").Value & "") = "" Then
                            sSex = ""
                        Else
                            sSex = CStr(.Rows(iX).Cells("SEX").Value)
                        End If
                        ' Only the exact uppercase codes M and F are expanded; any other value,
                        ' such as a lowercase letter, is stored as read.
                        Select Case sSex 'Translate
                            Case "M"
                                sSex = "MALE"
                            Case "F"
                                sSex = "FEMALE"
                        End Select

                        '5-Civil
                        If CStr(.Rows(iX).Cells("CIVIL").Value & "") = "" Then
                            sCivil = ""
                        Else
                            sCivil = CStr(.Rows(iX).Cells("CIVIL").Value)
                        End If
                        ' Civil status codes are expanded the same way: S, M, W and D map to their
                        ' words, and any other value is stored unchanged.
                        Select Case sCivil 'Translate
                            Case "S"
                                sCivil = "SINGLE"
                            Case "M"
                                sCivil = "MARRIED"
                            Case "W"
                                sCivil = "WIDOWED"
                            Case "D"
                                sCivil = "SEPARATED"
                        End Select

                        '6-Occupation
                        If CStr(.Rows(iX).Cells("OCCUPATION").Value & "") = "" Then
                            sOccupation = ""
                        Else
                            sOccupation = .Rows(iX).Cells("OCCUPATION").Value.ToString.ToUpper
                        End If
                        'Replace ', with `
                        sOccupation = Replace(sOccupation, "'", "`")


                        '7-Address1
                        If CStr(.Rows(iX).Cells("ADDRESS1").Value & "") = "" Then
                            sAddress1 = ""
                        Else
                            sAddress1 = .Rows(iX).Cells("ADDRESS1").Value.ToString.ToUpper
                        End If
                        'Replace ', with `
                        sAddress1 = Replace(sAddress1, "'", "`")

                        '8-Address2
                        If CStr(.Rows(iX).Cells("ADDRESS2").Value & "") = "" Then
                            sAddress2 = ""
                        Else
                            sAddress2 = .Rows(iX).Cells("ADDRESS2").Value.ToString.ToUpper
                        End If
                        'Replace ', with `
                        sAddress2 = Replace(sAddress2, "'", "`")

                        '9-City
                        If CStr(.Rows(iX).Cells("ADDRESS3").Value & "") = "" Then
                            sCity = ""
                        Else
                            sCity = .Rows(iX).Cells("ADDRESS3").Value.ToString.ToUpper
                        End If
                        'Replace ', with `
                        sCity = Replace(sCity, "'", "`")

                        '9-sTelephone
                        If CStr(.Rows(iX).Cells("TELEPHONE").Value & "") = "" Then
                            sTelephone = ""
                        Else
                            sTelephone = .Rows(iX).Cells("TELEPHONE").Value.ToString.ToUpper
                        End If
                        'Replace ', with `
                        sTelephone = Replace(sTelephone, "'", "`")

                        '10-Business
                        If CStr(.Rows(iX).Cells("BUSINESS").Value & "") = "" Then
                            sBusiness = ""
                        Else
                            sBusiness = .Rows(iX).Cells("BUSINESS").Value.ToString.ToUpper
                        End If
                        'Replace ', with `
                        sBusiness = Replace(sBusiness, "'", "`")

                        ' Every value goes in as a parameter; date_created comes from the server's
                        ' now(), and idproject comes from ProjectID, not from the CSV.
                        mySQLCmd.CommandText = "INSERT INTO client SET idproject=@idproject,client_code=@client_code,account_name=@account_name,lastname=@lastname,firstname=@firstname,midname=@midname,birthdate=@birthdate,membership=@membership,gender=@gender,civilstatus=@civilstatus,occupation=@occupation,street=@street,town=@town,city=@city,country=@country,telephonehome=@telephonehome,businesstype=@businesstype,client_category=@client_category,date_created=now(),idusers=@idusers"
                        ' Clearing the parameters is needed because one command object is reused
                        ' for every row; otherwise AddWithValue would add a second set of names.
                        mySQLCmd.Parameters.Clear()
                        mySQLCmd.Parameters.AddWithValue("@idproject", ProjectID)
                        mySQLCmd.Parameters.AddWithValue("@client_code", sCode)
                        mySQLCmd.Parameters.AddWithValue("@account_name", sName)
                        mySQLCmd.Parameters.AddWithValue("@lastname", sLastname)
                        mySQLCmd.Parameters.AddWithValue("@firstname", sFirstname)
                        mySQLCmd.Parameters.AddWithValue("@midname", slast3)
                        mySQLCmd.Parameters.AddWithValue("@birthdate", sBirthday)
                        mySQLCmd.Parameters.AddWithValue("@membership", sMembership)
                        mySQLCmd.Parameters.AddWithValue("@gender", sSex)
                        mySQLCmd.Parameters.AddWithValue("@civilstatus", sCivil)
                        mySQLCmd.Parameters.AddWithValue("@occupation", sOccupation)
                        mySQLCmd.Parameters.AddWithValue("@street", sAddress1)
                        mySQLCmd.Parameters.AddWithValue("@town", sAddress2)
                        mySQLCmd.Parameters.AddWithValue("@city", sCity)
                        mySQLCmd.Parameters.AddWithValue("@country", sCountry)
                        mySQLCmd.Parameters.AddWithValue("@telephonehome", sTelephone)
                        mySQLCmd.Parameters.AddWithValue("@businesstype", sBusiness)
                        mySQLCmd.Parameters.AddWithValue("@client_category", sType)
                        mySQLCmd.Parameters.AddWithValue("@idusers", gsUserID)
                        mySQLCmd.ExecuteNonQuery()
                        Application.DoEvents()

                        iCurrentRecord += 1 'Increment the current record count
                        ' The Double result is converted back to Integer on assignment, so the bar
                        ' value is rounded and stays between 0 and 100.
                        iPercentDone = (iCurrentRecord / iMaxRecords) * 100 'Determine the percent complete
                        ProgressBar1.Value = iPercentDone
                    Next
                    ' The reload makes the main grid show the table as the adapter now selects it,
                    ' after all the inserts.
                    FillData() 'Refresh listing
                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Empties the client table on the server after a Yes, then reloads the main grid through
    ''' FillData.
    ''' </summary>
    Private Sub ButtonTruncate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTruncate.Click
        Dim mySQLCmd As New MySqlCommand
        Try
            If (gbAdminStatus Or AddRight) = False Then Exit Sub
            Dim MsgResult As Integer
            MsgResult = MsgBox("Do you want to delete all client records?", MsgBoxStyle.YesNo, Me.Text)
            If MsgResult = vbYes Then
                Me.Cursor = Cursors.WaitCursor
                mySQLCmd.Connection = myConn
                ' TRUNCATE removes every row at once instead of going through the adapter, so
                ' myDataSet only learns of it through the FillData refill below.
                mySQLCmd.CommandText = "truncate client"
                mySQLCmd.ExecuteNonQuery()
                FillData() 'Refresh listing
                MsgBox("Client deleted successful.", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            mySQLCmd.Dispose()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Compares the first cell of each row with the next row's, after trimming and uppercasing
    ''' both. It stops at the first match, selects that cell and copies its value into TextBoxSearch
    ''' so ButtonSearch can jump to it.
    ''' </summary>
    Private Sub ButtonCheckDuplicate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCheckDuplicate.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim oPercentDone As Double = 0 'Percent Done
            Dim oMaxCount As Double = 0D 'Max count
            Dim oCurrentCount As Double = 0D 'Current count
            With DataGridViewCSV
                If .RowCount > 0 Then
                    LabelStatus.Text = "Checking Duplicates..."
                    ' With RowCount 5, oMaxCount is 3 and the pairs checked are (0,1), (1,2) and
                    ' (2,3); the exit at iX = 3 comes before the pair (3,4) is compared. With 1 or
                    ' 2 rows, the loop compares nothing and never divides.
                    oMaxCount = .RowCount - 2
                    For iX As Integer = 0 To .Rows.Count - 2
                        If iX = .RowCount - 2 Then Exit For
                        ' A blank cell reads as an empty string, so two adjacent blank codes also
                        ' count as a duplicate.
                        If Trim(.Rows(iX).Cells(0).Value.ToString).ToUpper = Trim(.Rows(iX + 1).Cells(0).Value.ToString).ToUpper Then
                            .Rows(iX).Cells(0).Selected = True
                            MsgBox("Duplicate: " & .Rows(iX).Cells(0).Value)
                            TextBoxSearch.Text = .Rows(iX).Cells(0).Value
                            Exit Sub
                        End If
                        oCurrentCount += 1
                        oPercentDone = (oCurrentCount / oMaxCount) * 100
                        Application.DoEvents()
                        ProgressBar1.Value = oPercentDone
                    Next
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
            LabelStatus.Text = "Done."
        End Try
    End Sub

    Private Sub ButtonSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSearch.Click
        Try
            If DataGridViewCSV.Rows.Count > 0 Then
                ' Find looks for an exact match of the typed text in the mem_code column of the
                ' CSV view and returns -1 when none is found; setting Position moves the grid
                ' selection to the found row.
                Dim index As Integer = myBindingSourceCSV.Find("mem_code", TextBoxSearch.Text)
                If index >= 0 Then
                    myBindingSourceCSV.Position = index
                    MsgBox("Item was FOUND.", MsgBoxStyle.Information, Me.Text)
                Else
                    MsgBox("Item was NOT FOUND.", MsgBoxStyle.Information, Me.Text)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
