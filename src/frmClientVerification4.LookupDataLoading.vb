' Loads the data behind the client verification form: the category, type, branch, group area,
' cluster and rank lookups for the combo boxes, the client's photo and signature, and the ledger
' lines of the loan selected in the loan history grid. RefreshClient runs these loads in a fixed
' order for the current Client_ID, and may set Client_ID to 0 after the privacy checks, before the
' accounts and head account are loaded. Most fill methods use the form-level connection myConn and
' clear their dataset before each fill, so Tables(0) always holds the newest result. SaveDataTable
' writes client, beneficiary and image changes back through their adapters, and
' AddNewRecord_Beneficiary saves before it appends a blank beneficiary row. Most errors are shown
' in a message box and not rethrown, so a calling sequence keeps running after a failed step.
Imports MySql.Data.MySqlClient

Partial Public Class frmClientVerification4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Uses the selected loan history row to choose which GL codes go to the details query, then
    ''' fills and binds the ledger and computes a running balance. An interest code is chosen only
    ''' when the add-on flag is set, and a service code only when the service add-on flag is set.
    ''' The diminishing flag picks the _dim variant. For example, add-on True and diminishing True
    ''' gives interest_code_dim, while add-on False leaves interest_code as "".
    ''' </summary>
    Private Sub FillDataLoanHistoryDetails()
        Try
            ' A Client_ID of 0 means no client is shown, so the method returns before the details
            ' dataset is cleared.
            If Client_ID = 0 Then
                Exit Sub
            End If

            Dim glInfo As New GL_INFO
            Dim idgl4, interest_code, service_code As String

            Dim idloan As Integer

            Dim isInterest, isService, isDimin As Boolean

            idgl4 = ""
            interest_code = ""
            service_code = ""
            isInterest = False
            isService = False
            isDimin = False

            ' With an empty history grid, idloan stays 0 and all codes stay "", and the query
            ' below still runs with those values.
            If DataGridViewLoanHistory.Rows.Count > 0 Then
                idloan = DataGridViewLoanHistory.CurrentRow.Cells("idloan_h").Value
                idgl4 = DataGridViewLoanHistory.CurrentRow.Cells("idgl4_h").Value
                isInterest = DataGridViewLoanHistory.CurrentRow.Cells("addon_h").Value
                isService = DataGridViewLoanHistory.CurrentRow.Cells("service_add_on_h").Value
                isDimin = DataGridViewLoanHistory.CurrentRow.Cells("diminishing_h").Value
                ' GetGLCodeName returns a GL_INFO that holds both the normal and the diminishing
                ' variants of each code for this GL account.
                glInfo = GetGLCodeName(idgl4)
                If isInterest Then
                    If isDimin Then
                        interest_code = glInfo.interest_code_dim
                    Else
                        interest_code = glInfo.interest_code
                    End If
                End If
                If isService Then
                    If isDimin Then
                        service_code = glInfo.service_code_dim
                    Else
                        service_code = glInfo.service_code
                    End If
                End If
            End If

            ' The old table is removed so that Fill creates a new "loandetails" table as Tables(0)
            ' and does not add rows to the previous loan's table.
            myDataSetLoanHistoryDetails.Tables.Clear()
            ' The adapter is built again on every call because the GL codes are given when it is
            ' created. Only @idloan is set as a parameter afterwards.
            myAdapterLoanHistoryDetails = CreateAdapterCommands_Verification_LoanHistoryDetails_3(idgl4, interest_code, service_code)
            myAdapterLoanHistoryDetails.SelectCommand.Parameters("@idloan").Value = idloan
            myAdapterLoanHistoryDetails.Fill(myDataSetLoanHistoryDetails, "loandetails")
            myBindingSourceLoanHistoryDetails.DataSource = myDataSetLoanHistoryDetails.Tables(0)
            DataGridViewLoanHistoryDetail.DataSource = myBindingSourceLoanHistoryDetails

            ' The running balance adds debit minus credit for each row in order. For example, rows
            ' (1000, 0), (0, 200) and (0, 300) give balances of 1000, 800 and 500. The loop writes
            ' into grid row i, so it relies on the grid showing rows in the same order as the
            ' table it was just bound to.
            With myDataSetLoanHistoryDetails.Tables(0)
                Dim balance, debit, credit As Double
                Dim i As Integer

                balance = 0
                debit = 0
                credit = 0

                For i = 0 To .Rows.Count - 1
                    debit = .Rows(i)("debit")
                    credit = .Rows(i)("credit")

                    balance += debit - credit


                    DataGridViewLoanHistoryDetail.Rows(i).Cells("balance_h").Value = balance
                    ' Item numbers start at zero, so the first ledger line is numbered 0.
                    DataGridViewLoanHistoryDetail.Rows(i).Cells("item_no_h").Value = i

                Next
                ' The final running balance is the principal balance. The fourth FormatNumber
                ' argument shows negatives in parentheses, so -250 is displayed as (250.00).
                TextBoxPrincipalBalance2.Text = FormatNumber(balance, 2, True, True)
            End With

            ' Moves the selection to the last ledger line, which holds the final balance.
            myBindingSourceLoanHistoryDetails.MoveLast()

        Catch myerror As Exception
            MsgBox(myerror.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike FillDataLoanHistoryDetails, this method chooses the interest and service codes from
    ''' the diminishing flag alone, whatever the add-on flags are, and also passes the fines code.
    ''' It only fills the dataset and does not bind it or compute balances here.
    ''' </summary>
    Private Sub FillDataLoanHistoryDetails2()
        Try
            If Client_ID = 0 Then
                Exit Sub
            End If

            Dim glInfo As New GL_INFO
            Dim idgl4, interest_code, service_code, fines_code As String

            Dim idloan As Integer

            Dim isDimin As Boolean

            idgl4 = ""
            interest_code = ""
            service_code = ""
            fines_code = ""
            isDimin = False

            If DataGridViewLoanHistory.Rows.Count > 0 Then
                idloan = DataGridViewLoanHistory.CurrentRow.Cells("idloan_h").Value
                isDimin = DataGridViewLoanHistory.CurrentRow.Cells("diminishing_h").Value
                idgl4 = DataGridViewLoanHistory.CurrentRow.Cells("idgl4_h").Value
                glInfo = GetGLCodeName(idgl4)
                If isDimin Then
                    interest_code = glInfo.interest_code_dim
                    service_code = glInfo.service_code_dim
                Else
                    interest_code = glInfo.interest_code
                    service_code = glInfo.service_code
                End If
                fines_code = glInfo.fines_code
            End If

            ' Clears the tables so the new "loandetails" table becomes Tables(0) and replaces the
            ' previous loan's rows.
            myDataSetLoanHistoryDetails2.Tables.Clear()
            myAdapterLoanHistoryDetails2 = CreateAdapterCommands_Verification_LoanHistoryDetails2_3(idgl4, interest_code, service_code, fines_code)
            myAdapterLoanHistoryDetails2.SelectCommand.Parameters("@idloan").Value = idloan
            myAdapterLoanHistoryDetails2.Fill(myDataSetLoanHistoryDetails2, "loandetails")

        Catch myerror As Exception
            MsgBox(myerror.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the image row for Client_ID into the bound image dataset, then LoadPicture shows it in
    ''' the picture boxes.
    ''' </summary>
    Private Sub FillDataClientImage()
        Try
            If Client_ID = 0 Then
                Exit Sub
            End If

            myDataSetClientImage.Tables.Clear()
            myAdapterClientImage.SelectCommand.Parameters("@idclient").Value = Client_ID
            myAdapterClientImage.Fill(myDataSetClientImage, "clientimage")
            myBindingSourceClientImage.DataSource = myDataSetClientImage.Tables(0)

            LoadPicture()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Lookup fillers follow one pattern: a command on myConn, a cleared target dataset, a fill, a
    ''' combo binding only when rows came back, and disposal of the local objects in Finally.
    ''' </summary>
    Private Sub FillDataClient_Category()
        Dim mytable As New DataTable
        Dim mydataadapter As New MySqlDataAdapter
        Dim mycommand As New MySqlCommand

        Try
            mycommand.Connection = myConn
            mycommand.CommandText = "SELECT idclient_category, client_category FROM client_category"
            mytable.Clear()
            mydataadapter.SelectCommand = mycommand

            ' Without this clear, a repeated call would leave the old table at Tables(0), and the
            ' combo would bind to stale rows.
            myDataSetClient_Category.Tables.Clear()
            mydataadapter.Fill(myDataSetClient_Category)

            ' When the query returns no rows, the combo keeps whatever DataSource it already had.
            If myDataSetClient_Category.Tables(0).Rows.Count > 0 Then
                ComboBoxClient_Category.DataSource = myDataSetClient_Category.Tables(0)
                ComboBoxClient_Category.DisplayMember = "client_category"
                ComboBoxClient_Category.ValueMember = "idclient_category"
            End If
        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
            mytable.Dispose()
            mydataadapter.Dispose()
            mycommand.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Fills the client type combo with the same pattern as the category lookup.
    ''' </summary>
    Private Sub FillDataClient_Client_Type()
        Dim mytable As New DataTable
        Dim mydataadapter As New MySqlDataAdapter
        Dim mycommand As New MySqlCommand

        Try
            mycommand.Connection = myConn
            mycommand.CommandText = "SELECT idclient_type, client_type FROM client_type"
            mytable.Clear()
            mydataadapter.SelectCommand = mycommand

            myDataSetClient_Type.Tables.Clear()
            mydataadapter.Fill(myDataSetClient_Type)

            If myDataSetClient_Type.Tables(0).Rows.Count > 0 Then
                ComboBoxClientType.DataSource = myDataSetClient_Type.Tables(0)
                ComboBoxClientType.DisplayMember = "client_type"
                ComboBoxClientType.ValueMember = "idclient_type"
            End If
        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
            mytable.Dispose()
            mydataadapter.Dispose()
            mycommand.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Fills the branch combo with the same pattern as the category lookup.
    ''' </summary>
    Private Sub FillDataClient_Client_Branch()
        Dim mytable As New DataTable
        Dim mydataadapter As New MySqlDataAdapter
        Dim mycommand As New MySqlCommand

        Try
            mycommand.Connection = myConn
            mycommand.CommandText = "SELECT idclient_branch, client_branch FROM client_branch"
            mytable.Clear()
            mydataadapter.SelectCommand = mycommand

            myDataSetClientBranch.Tables.Clear()
            mydataadapter.Fill(myDataSetClientBranch)

            If myDataSetClientBranch.Tables(0).Rows.Count > 0 Then
                ComboBoxBranch.DataSource = myDataSetClientBranch.Tables(0)
                ComboBoxBranch.DisplayMember = "client_branch"
                ComboBoxBranch.ValueMember = "idclient_branch"
            End If
        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
            mytable.Dispose()
            mydataadapter.Dispose()
            mycommand.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Fills the group area combo, then loads the clusters for the area that is selected after
    ''' binding, so the cluster list matches the first area shown.
    ''' </summary>
    Private Sub FillDataGroup_Area()
        Dim mytable As New DataTable
        Dim mydataadapter As New MySqlDataAdapter
        Dim mycommand As New MySqlCommand

        Try
            mycommand.Connection = myConn
            mycommand.CommandText = "SELECT idgroup_area, group_area FROM group_area"
            mytable.Clear()
            mydataadapter.SelectCommand = mycommand

            myDataSetGroup_Area.Tables.Clear()
            mydataadapter.Fill(myDataSetGroup_Area, "group_area")

            If myDataSetGroup_Area.Tables(0).Rows.Count > 0 Then
                ComboBoxGroup_Area.DataSource = myDataSetGroup_Area.Tables(0)
                ComboBoxGroup_Area.DisplayMember = "group_area"
                ComboBoxGroup_Area.ValueMember = "idgroup_area"
                ' After binding, SelectedValue is the idgroup_area of the first row. It is
                ' converted to String for the parameter.
                FillDataCluster(ComboBoxGroup_Area.SelectedValue)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
            mytable.Dispose()
            mydataadapter.Dispose()
            mycommand.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Loads the clusters that belong to one group area into the cluster combo.
    ''' </summary>
    Private Sub FillDataCluster(ByVal idgroup_area As String)
        Dim mytable As New DataTable
        Dim mydataadapter As New MySqlDataAdapter
        Dim mycommand As New MySqlCommand

        Try
            mycommand.Connection = myConn
            mycommand.CommandText = "SELECT idcluster, cluster FROM cluster WHERE " & _
            "idgroup_area=@idgroup_area"
            ' A Nothing area id is sent as "" so the parameter always has a value.
            mycommand.Parameters.AddWithValue("@idgroup_area", If(idgroup_area, ""))
            mytable.Clear()
            mydataadapter.SelectCommand = mycommand

            myDataSetCluster.Tables.Clear()
            mydataadapter.Fill(myDataSetCluster, "cluster")

            ' Unlike the other lookups, an empty result is still bound. This empties the cluster
            ' combo and stops it showing clusters of the previously selected area.
            If myDataSetCluster.Tables(0).Rows.Count > 0 Then
                ComboBoxCluster.DataSource = myDataSetCluster.Tables(0)
                ComboBoxCluster.DisplayMember = "cluster"
                ComboBoxCluster.ValueMember = "idcluster"
            Else
                ComboBoxCluster.DataSource = myDataSetCluster.Tables(0)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
            mytable.Dispose()
            mydataadapter.Dispose()
            mycommand.Dispose()
        End Try
    End Sub

    Private Sub FillDataRank()
        Dim mytable As New DataTable
        Dim mydataadapter As New MySqlDataAdapter
        Dim mycommand As New MySqlCommand

        Try
            mycommand.Connection = myConn
            mycommand.CommandText = "SELECT idrank, rank FROM rank"
            mytable.Clear()
            mydataadapter.SelectCommand = mycommand

            myDataSetRank.Tables.Clear()
            mydataadapter.Fill(myDataSetRank, "rank")

            If myDataSetRank.Tables(0).Rows.Count > 0 Then
                ComboBoxRank.DataSource = myDataSetRank.Tables(0)
                ComboBoxRank.DisplayMember = "rank"
                ComboBoxRank.ValueMember = "idrank"
            End If
        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
            mytable.Dispose()
            mydataadapter.Dispose()
            mycommand.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Does nothing while loaded_data is False. Otherwise it reloads every panel for the client
    ''' through RefreshClient.
    ''' </summary>
    Private Sub DataGridView1_SelectionChanged( _
ByVal sender As Object, ByVal e As System.EventArgs)
        If loaded_data = False Then
            Exit Sub
        End If
        Call RefreshClient()

    End Sub

    ''' <summary>
    ''' Turns stored bytes back into an Image. Nothing input gives Nothing. When the first two bytes
    ''' are &amp;H15 and &amp;H1C, decoding starts at byte 78; otherwise it starts at byte 0. A
    ''' decoding failure is swallowed, and Nothing is returned.
    ''' </summary>
    Private Function GetImageFromByteArray(ByVal picData() As Byte) As Image
        If picData Is Nothing Then Return Nothing
        Dim offset As Integer = _
            If(picData(0) = &H15 AndAlso picData(1) = &H1C, 78, 0)
        Dim pic As Image = Nothing
        Try
            Dim mStream As New System.IO.MemoryStream( _
              picData, offset, picData.Length - offset)
            ' The stream is not closed here because an Image created by FromStream needs its
            ' stream for as long as the image is used.
            pic = Image.FromStream(mStream)

        Catch excArgument As Exception
        End Try
        Return pic
    End Function

    ''' <summary>
    ''' Clears both picture boxes first, so a client without a stored photo or signature never shows
    ''' the previous client's images. Only the first image row is used, and a DBNull column leaves
    ''' its box empty. Zoom scales the image to the box and keeps its aspect ratio.
    ''' </summary>
    Private Sub LoadPicture()
        Try
            PictureBoxClient.Image = Nothing
            PictureBoxSignature.Image = Nothing
            If myDataSetClientImage.Tables(0).Rows.Count > 0 Then
                If Not IsDBNull(myDataSetClientImage.Tables(0).Rows(0)("client_image")) Then
                    PictureBoxClient.Image = GetImageFromByteArray(myDataSetClientImage.Tables(0).Rows(0)("client_image"))
                    PictureBoxClient.SizeMode = PictureBoxSizeMode.Zoom
                End If

                If Not IsDBNull(myDataSetClientImage.Tables(0).Rows(0)("signature")) Then
                    PictureBoxSignature.Image = GetImageFromByteArray(myDataSetClientImage.Tables(0).Rows(0)("signature"))
                    PictureBoxSignature.SizeMode = PictureBoxSizeMode.Zoom
                End If
            End If
        Catch myerror As Exception
            MsgBox(myerror.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Saves the client, then the beneficiaries, then the images, and returns True only if none of
    ''' these steps threw. The client goes first so that, in add mode, the new Client_ID is known
    ''' before any new image row is given an idclient.
    ''' </summary>
    Private Function SaveDataTable() As Boolean
        Dim rtnvalue As Boolean = False

        Try
            Me.Cursor = Cursors.WaitCursor
            ' DoEvents lets the wait cursor paint before the blocking database calls start.
            Application.DoEvents()

            Dim myrow As DataRow

            ' Validate and EndEdit push edits still in progress in bound controls into the
            ' datasets, so that HasChanges sees them.
            Me.Validate()
            myBindingSourceClient.EndEdit()

            myBindingSourceBeneficiary.EndEdit()

            If myDataSetClient.HasChanges Then
                myAdapterClient.Update(myDataSetClient.Tables(0))

                ' In add mode, the id from GetLastID is written into row 0, so the in-memory
                ' client row carries the id just stored. The form state and later saves then refer
                ' to the real record.
                If Add_Mode Then
                    'add mode
                    Client_ID = GetLastID()
                    myDataSetClient.Tables(0).Rows(0)("idclient") = Client_ID

                End If

            End If

            If myDataSetBeneficiary.HasChanges() Then
                myAdapterBeneficiary.Update(myDataSetBeneficiary.Tables(0))
            End If

            'image
            If PictureBoxClient.Image Is Nothing Then
                If myDataSetClientImage.Tables(0).Rows.Count > 0 Then
                    myDataSetClientImage.Tables(0).Rows(0)("client_image") = System.DBNull.Value
                End If
            Else
                'Convert image in picturebox to bytes
                Dim pic() As Byte
                Dim ms As New System.IO.MemoryStream()
                ' The image is saved in its own RawFormat, so the stored bytes keep the format the
                ' picture was loaded in.
                PictureBoxClient.Image.Save(ms, PictureBoxClient.Image.RawFormat)
                pic = ms.ToArray()
                ms.Close()
                ' Row 0 is reused when it exists. Otherwise a new row linked to Client_ID is
                ' added, and in add mode that id was set above.
                If myDataSetClientImage.Tables(0).Rows.Count > 0 Then
                    myDataSetClientImage.Tables(0).Rows(0)("client_image") = pic
                Else
                    myrow = myDataSetClientImage.Tables(0).NewRow()
                    myrow("idclient") = Client_ID
                    myrow("client_image") = pic
                    myDataSetClientImage.Tables(0).Rows.Add(myrow)
                End If
            End If

            'signature
            If PictureBoxSignature.Image Is Nothing Then
                If myDataSetClientImage.Tables(0).Rows.Count > 0 Then
                    myDataSetClientImage.Tables(0).Rows(0)("signature") = System.DBNull.Value
                End If
            Else
                'Convert image in picturebox to bytes
                Dim pic() As Byte
                Dim ms As New System.IO.MemoryStream()
                PictureBoxSignature.Image.Save(ms, PictureBoxSignature.Image.RawFormat)
                pic = ms.ToArray()
                ms.Close()
                If myDataSetClientImage.Tables(0).Rows.Count > 0 Then
                    myDataSetClientImage.Tables(0).Rows(0)("signature") = pic
                Else
                    myrow = myDataSetClientImage.Tables(0).NewRow()
                    myrow("idclient") = Client_ID
                    myrow("signature") = pic
                    myDataSetClientImage.Tables(0).Rows.Add(myrow)
                End If
            End If

            ' A single Update writes the photo and the signature together. The adapter picks an
            ' insert or an update from each row's state.
            myBindingSourceClientImage.EndEdit()
            myAdapterClientImage.Update(myDataSetClientImage.Tables(0))

            rtnvalue = True

        Catch myerror As Exception

            ' Like with * matches any message that contains the word. The checks run in order, so
            ' a message that contains both Column and Duplicate gets the empty-column text.
            If myerror.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Text)
            ElseIf myerror.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Text)
            ElseIf myerror.Message Like "*Packets*" Then
                MsgBox("Image size is too large. Try again.", MsgBoxStyle.Exclamation, Text)
            Else
                MsgBox(myerror.Message)
            End If

        Finally
            Me.Cursor = Cursors.Default
        End Try

        Return rtnvalue
    End Function


    ''' <summary>
    ''' Toolbar handler that starts adding a beneficiary.
    ''' </summary>
    Private Sub ToolStripButtonAddBeneficiary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AddNewRecord_Beneficiary()
    End Sub

    ''' <summary>
    ''' Only admins or users with AddRight can add. The method saves first and stops if the save
    ''' fails, so the client row exists and Client_ID is set before the beneficiary is linked to it.
    ''' </summary>
    Private Sub AddNewRecord_Beneficiary()
        Try
            If gbAdminStatus = True Or AddRight Then
                If SaveDataTable() = False Then
                    Exit Sub
                End If

                ' A leftover filter could hide the new row or raise an error while it is added, so
                ' the filter is cleared first.
                myBindingSourceBeneficiary.Filter = "" ' to avoid error when adding new record if there is filter

                Dim newrow As DataRow
                newrow = myDataSetBeneficiary.Tables(0).NewRow()
                newrow("idclient") = Client_ID
                ' Name and relation start as DBNull for the user to fill in the grid. The entry
                ' date comes from the server, not from the local clock.
                newrow("name") = System.DBNull.Value
                newrow("relation") = System.DBNull.Value

                newrow("date_entered") = GetServerDate()
                newrow("idusers") = gsUserID
                myDataSetBeneficiary.Tables(0).Rows.Add(newrow)

                ' Selects the new row and focuses the grid so the user can type into it at once.
                myBindingSourceBeneficiary.MoveLast()
                DataGridViewBeneficiary.Focus()
            End If
        Catch myerror As Exception
            MsgBox(myerror.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Only admins can delete. The confirmation defaults to No, and on Yes the row is removed and
    ''' the delete is sent to the database immediately.
    ''' </summary>
    Private Sub ToolStripButtonTrandetDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If gbAdminStatus = True Then
                If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or _
                MsgBoxStyle.DefaultButton2, Text) = MsgBoxResult.Yes Then
                    myBindingSourceBeneficiary.RemoveCurrent()
                    myBindingSourceBeneficiary.EndEdit()
                    myAdapterBeneficiary.Update(myDataSetBeneficiary.Tables(0))
                    MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")
                End If
            End If
        Catch myerror As Exception
            MsgBox(myerror.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the clusters when the user picks another area. The loaded_data guard skips events
    ''' raised while the combo is being bound, because FillDataGroup_Area loads the clusters itself.
    ''' </summary>
    Private Sub ComboBoxGroup_Area_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxGroup_Area.SelectedIndexChanged
        If loaded_data = False Then
            Exit Sub
        End If
        FillDataCluster(ComboBoxGroup_Area.SelectedValue)
    End Sub

    ''' <summary>
    ''' Reloads every panel for the current Client_ID. The loan history master is filled before its
    ''' two detail loads, because those loads read the history grid's CurrentRow.
    ''' </summary>
    Private Sub RefreshClient()
        Application.DoEvents()
        RefreshTotals()
        FillDataClient()
        Application.DoEvents()

        ' Loads an empty image table first and clears both picture boxes. If FillDataClientImage
        ' then exits early or fails, no previous client's images remain, and SaveDataTable still
        ' finds an image table.
        myDataSetClientImage.Tables.Clear()
        myAdapterClientImage.SelectCommand.Parameters("@idclient").Value = 0
        myAdapterClientImage.Fill(myDataSetClientImage, "clientimage")
        myBindingSourceClientImage.DataSource = myDataSetClientImage.Tables(0)

        PictureBoxClient.Image = Nothing
        PictureBoxSignature.Image = Nothing

        FillDataClientImage()

        FillDataBeneficiary()
        FillDataDebitAccounts()
        FillDataDebitAccountsDetails()
        FillDataLoans()
        FillDataLoansDetails()
        FillDataLoansDetails2()
        ViewInterest()

        'gp history
        FillDataLoanHistory()
        FillDataLoanHistoryDetails()
        FillDataLoanHistoryDetails2()
        ViewInterest2()


        ' For users who are not admins and lack privacy_Right, a True result from any of the three
        ' privacy checks sets Client_ID to 0. The original id is kept in idclient, so each later
        ' check still tests the real client. The account panels and the head account below then
        ' load with the id that results.
        If gbAdminStatus = False And privacy_Right = False Then
            If privacy_account_check Then
                Dim idclient As Integer = Client_ID
                If PrivacyCheckClientTransaction(privacy_account_1, idclient, privacy_account_amount) Then
                    Client_ID = 0
                End If
                If PrivacyCheckClientTransaction(privacy_account_2, idclient, privacy_account_amount2) Then
                    Client_ID = 0
                End If
                If PrivacyCheckClientTransaction(privacy_account_3, idclient, privacy_account_amount3) Then
                    Client_ID = 0
                End If
            End If
        End If


        FillDataAccounts()
        FillDataAccountsDetails()

        TextBoxHeadAccount.Text = ""
        ' The head account box is cleared first, so it stays empty when no head account is found.
        head_account_info = GetHeadAccount(Client_ID)
        If head_account_info.idclient <> Nothing Then
            TextBoxHeadAccount.Text = head_account_info.client_code & " " & head_account_info.client_name
        End If

    End Sub

    ''' <summary>
    ''' Finds the head account linked to a sub account and returns its id, code and name from the
    ''' first matching row. When nothing is found or the query fails, all three fields are left as
    ''' Nothing.
    ''' </summary>
    Private Function GetHeadAccount(ByVal sub_account_id As String) As CLIENT_INFO
        Dim mycommand As New MySqlCommand
        Dim mydataadapter As New MySqlDataAdapter
        Dim mydatatable As New DataTable
        Dim clientInfo As New CLIENT_INFO

        clientInfo.idclient = Nothing
        clientInfo.client_code = Nothing
        clientInfo.client_name = Nothing

        Try
            mycommand.Connection = myConn
            mycommand.CommandText = "SELECT h.head_account_id, c.client_code, c.account_name, c.idclient FROM head_account h LEFT JOIN client c " & _
            "ON h.head_account_id=c.idclient WHERE sub_account_id=@sub_account_id"
            ' A Nothing id is sent as "" so the parameter always has a value.
            mycommand.Parameters.AddWithValue("@sub_account_id", If(sub_account_id, ""))

            mydataadapter.SelectCommand = mycommand

            mydataadapter.Fill(mydatatable)

            If mydatatable.Rows.Count > 0 Then
                Dim client_code, account_name As String
                client_code = mydatatable.Rows(0)("client_code")
                account_name = mydatatable.Rows(0)("account_name")
                clientInfo.idclient = mydatatable.Rows(0)("idclient")
                clientInfo.client_code = mydatatable.Rows(0)("client_code")
                clientInfo.client_name = mydatatable.Rows(0)("account_name")
            End If

        Catch myerror As Exception
            MsgBox(myerror.Message)
        Finally
            mycommand.Dispose()
            mydataadapter.Dispose()
            mydatatable.Dispose()
        End Try
        Return clientInfo
    End Function

    ''' <summary>
    ''' Hands the current Client_ID to fImageLargeDisplay through idclient_pass before showing it
    ''' modally.
    ''' </summary>
    Private Sub ButtonViewImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonViewImage.Click
        fImageLargeDisplay.idclient_pass = Client_ID

        fImageLargeDisplay.ShowDialog()
    End Sub

End Class
