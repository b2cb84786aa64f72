' Part of the client verification form that loads, shows and saves one client's data through MySQL
' adapters, datasets and binding sources held as form fields. RefreshClient drives a reload: it
' fills the client record, images, beneficiaries, loan and loan-history tables, runs privacy
' checks that can clear Client_ID, then fills accounts and the head-account text box. Most loaders
' return early when Client_ID is Nothing, and each loader clears its dataset before refilling it,
' so the grids never mix rows from two clients. Saving goes through SaveDataTable, which writes
' the client first, then beneficiaries, then images, because a new client needs its id before
' image rows can point to it. Event handlers do nothing until loaded_data is set, so binding
' during form load does not set off reloads.
Imports MySql.Data.MySqlClient
Imports System.IO

Partial Public Class frmClientVerification6
    Inherits System.Windows.Forms.Form

#Region "Data Table"
    ''' <summary>
    ''' Loads the transaction lines of the loan selected in DataGridViewLoanHistory and keeps a
    ''' running balance. The GL codes sent to the adapter depend on the loan's add-on and
    ''' diminishing flags, which are read from the selected history row.
    ''' </summary>
    Private Sub FillDataLoanHistoryDetails()
        Try
            If Client_ID = Nothing Then Return

            Dim loan_history_info As New GL_INFO
            Dim idgl4 As String = ""
            Dim idgl_interest As String = ""
            Dim idgl_service As String = ""

            Dim addon As Boolean = False
            Dim service_addon As Boolean = False
            Dim diminishing As Boolean = False

            Dim idloan_h As Integer
            ' When the history grid is empty, idloan_h stays 0 and the GL codes stay blank, but
            ' the query still runs, so the detail grid ends up empty instead of showing the
            ' previous loan.
            If DataGridViewLoanHistory.Rows.Count > 0 Then
                idloan_h = DataGridViewLoanHistory.CurrentRow.Cells("idloan_h").Value
                idgl4 = DataGridViewLoanHistory.CurrentRow.Cells("idgl4_h").Value
                addon = DataGridViewLoanHistory.CurrentRow.Cells("addon_h").Value
                service_addon = DataGridViewLoanHistory.CurrentRow.Cells("service_add_on_h").Value
                diminishing = DataGridViewLoanHistory.CurrentRow.Cells("diminishing_h").Value

                loan_history_info = GetGLCodeName(idgl4)

                ' Interest and service codes are only passed when the loan adds them on.
                ' Diminishing loans use the _dim variants. Example: addon True, diminishing False,
                ' service_addon False gives interest_code and a blank service code.
                If addon = True Then
                    If diminishing = True Then
                        idgl_interest = loan_history_info.interest_code_dim
                    Else
                        idgl_interest = loan_history_info.interest_code
                    End If
                End If
                If service_addon = True Then
                    If diminishing = True Then
                        idgl_service = loan_history_info.service_code_dim
                    Else
                        idgl_service = loan_history_info.service_code
                    End If
                End If
            End If

            ' Clearing the tables first means the Fill builds a fresh "loandetails" table, so
            ' Tables(0) is always the current loan.
            myDataSetLoanHistoryDetails.Tables.Clear()
            myAdapterLoanHistoryDetails = CreateAdapterCommands_Verification_LoanHistoryDetails_3(idgl4, idgl_interest, idgl_service)
            myAdapterLoanHistoryDetails.SelectCommand.Parameters("@idloan").Value = idloan_h
            myAdapterLoanHistoryDetails.Fill(myDataSetLoanHistoryDetails, "loandetails")
            myBindingSourceLoanHistoryDetails.DataSource = myDataSetLoanHistoryDetails.Tables(0)
            DataGridViewLoanHistoryDetail.DataSource = myBindingSourceLoanHistoryDetails

            ' The balance is a running total of debit minus credit, written into the grid row at
            ' the same index. This relies on the grid showing rows in table order. Example: debits
            ' 1000, 0 and credits 0, 200 give balances 1000 and then 800, with item numbers 0 and
            ' 1.
            With myDataSetLoanHistoryDetails.Tables(0)
                Dim balance As Double = 0
                Dim debit As Double = 0, credit As Double = 0
                For i As Integer = 0 To .Rows.Count - 1
                    debit = CDbl(.Rows(i).Item("debit"))
                    credit = CDbl(.Rows(i).Item("credit"))
                    balance += debit - credit
                    DataGridViewLoanHistoryDetail.Rows.Item(i).Cells("balance_h").Value = balance
                    DataGridViewLoanHistoryDetail.Rows.Item(i).Cells("item_no_h").Value = i
                Next
                ' The leading-digit and parentheses options make a negative balance of -50 show as
                ' "(50.00)".
                TextBoxPrincipalBalance2.Text = FormatNumber(balance, 2, TriState.True, TriState.True)
            End With

            ' Selects the newest line, so the grid shows the latest balance.
            myBindingSourceLoanHistoryDetails.MoveLast()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills a second detail dataset for the selected loan. Unlike the first loader, it always
    ''' passes both the interest and service codes (diminishing or not) plus the fines code. It
    ''' binds nothing to a grid here; the table is left in myDataSetLoanHistoryDetails2 for other
    ''' code to read.
    ''' </summary>
    Private Sub FillDataLoanHistoryDetails2()
        Try
            If Client_ID = Nothing Then Return

            Dim loan_history_info As New GL_INFO
            Dim idgl4 As String = ""
            Dim idgl_interest As String = ""
            Dim idgl_service As String = ""
            Dim idgl_fines As String = ""

            Dim service_addon As Boolean = False
            Dim diminishing As Boolean = False

            Dim idloan_h As Integer
            If DataGridViewLoanHistory.Rows.Count > 0 Then
                idloan_h = DataGridViewLoanHistory.CurrentRow.Cells("idloan_h").Value
                diminishing = DataGridViewLoanHistory.CurrentRow.Cells("diminishing_h").Value
                idgl4 = DataGridViewLoanHistory.CurrentRow.Cells("idgl4_h").Value

                loan_history_info = GetGLCodeName(idgl4)

                If diminishing = True Then
                    idgl_interest = loan_history_info.interest_code_dim
                    idgl_service = loan_history_info.service_code_dim
                Else
                    idgl_interest = loan_history_info.interest_code
                    idgl_service = loan_history_info.service_code
                End If
                idgl_fines = loan_history_info.fines_code
            End If

            myDataSetLoanHistoryDetails2.Tables.Clear()
            myAdapterLoanHistoryDetails2 = CreateAdapterCommands_Verification_LoanHistoryDetails2_3(idgl4, idgl_interest, idgl_service, idgl_fines)
            myAdapterLoanHistoryDetails2.SelectCommand.Parameters("@idloan").Value = idloan_h
            myAdapterLoanHistoryDetails2.Fill(myDataSetLoanHistoryDetails2, "loandetails")

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the image row for Client_ID into the shared image dataset, then shows it through
    ''' LoadPicture.
    ''' </summary>
    Private Sub FillDataClientImage()
        Try
            If Client_ID = Nothing Then Return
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
    ''' Loads every client category into its combo box. The combo is bound only when rows come back,
    ''' so an empty table leaves the previous binding in place. The next four lookup loaders follow
    ''' the same pattern.
    ''' </summary>
    Private Sub FillDataClient_Category()
        Dim sqldt As New DataTable
        Dim adapter1 As New MySqlDataAdapter
        Dim sqlcomm As New MySqlCommand

        Try
            sqlcomm.Connection = myConn

            sqlcomm.CommandText = "SELECT idclient_category, client_category FROM client_category"

            sqldt.Clear()
            adapter1.SelectCommand = sqlcomm
            ' The dataset is emptied first, so the Fill always creates Tables(0) fresh instead of
            ' appending to an old table.
            myDataSetClient_Category.Tables.Clear()
            adapter1.Fill(myDataSetClient_Category)
            If myDataSetClient_Category.Tables(0).Rows.Count > 0 Then
                ComboBoxClient_Category.DataSource = myDataSetClient_Category.Tables(0)
                ComboBoxClient_Category.DisplayMember = "client_category"
                ComboBoxClient_Category.ValueMember = "idclient_category"
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            sqldt.Dispose()
            adapter1.Dispose()
            sqlcomm.Dispose()
        End Try
    End Sub

    Private Sub FillDataClient_Client_Type()
        Dim sqldt As New DataTable
        Dim adapter1 As New MySqlDataAdapter
        Dim sqlcomm As New MySqlCommand

        Try
            sqlcomm.Connection = myConn

            sqlcomm.CommandText = "SELECT idclient_type, client_type FROM client_type"

            sqldt.Clear()
            adapter1.SelectCommand = sqlcomm
            myDataSetClient_Type.Tables.Clear()
            adapter1.Fill(myDataSetClient_Type)
            If myDataSetClient_Type.Tables(0).Rows.Count > 0 Then
                ComboBoxClientType.DataSource = myDataSetClient_Type.Tables(0)
                ComboBoxClientType.DisplayMember = "client_type"
                ComboBoxClientType.ValueMember = "idclient_type"
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            sqldt.Dispose()
            adapter1.Dispose()
            sqlcomm.Dispose()
        End Try
    End Sub

    Private Sub FillDataClient_Client_Branch()
        Dim sqldt As New DataTable
        Dim adapter1 As New MySqlDataAdapter
        Dim sqlcomm As New MySqlCommand

        Try
            sqlcomm.Connection = myConn

            sqlcomm.CommandText = "SELECT idclient_branch, client_branch FROM client_branch"

            sqldt.Clear()
            adapter1.SelectCommand = sqlcomm
            myDataSetClientBranch.Tables.Clear()
            adapter1.Fill(myDataSetClientBranch)
            If myDataSetClientBranch.Tables(0).Rows.Count > 0 Then
                ComboBoxBranch.DataSource = myDataSetClientBranch.Tables(0)
                ComboBoxBranch.DisplayMember = "client_branch"
                ComboBoxBranch.ValueMember = "idclient_branch"
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            sqldt.Dispose()
            adapter1.Dispose()
            sqlcomm.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Loads the group areas and then loads clusters for whichever area the combo selects after
    ''' binding. The selection handler ignores changes until loaded_data is set, so this explicit
    ''' call is what fills clusters during the first load.
    ''' </summary>
    Private Sub FillDataGroup_Area()
        Dim sqldt As New DataTable
        Dim adapter1 As New MySqlDataAdapter
        Dim sqlcomm As New MySqlCommand

        Try
            sqlcomm.Connection = myConn

            sqlcomm.CommandText = "SELECT idgroup_area, group_area FROM group_area"

            sqldt.Clear()
            adapter1.SelectCommand = sqlcomm
            myDataSetGroup_Area.Tables.Clear()
            adapter1.Fill(myDataSetGroup_Area, "group_area")

            If myDataSetGroup_Area.Tables(0).Rows.Count > 0 Then
                ComboBoxGroup_Area.DataSource = myDataSetGroup_Area.Tables(0)
                ComboBoxGroup_Area.DisplayMember = "group_area"
                ComboBoxGroup_Area.ValueMember = "idgroup_area"

                FillDataCluster(ComboBoxGroup_Area.SelectedValue)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            sqldt.Dispose()
            adapter1.Dispose()
            sqlcomm.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Loads only the clusters of the given group area. It is called after the area list loads and
    ''' whenever the area selection changes.
    ''' </summary>
    Private Sub FillDataCluster(ByVal idgroup_area As String)
        Dim sqldt As New DataTable
        Dim adapter1 As New MySqlDataAdapter
        Dim sqlcomm As New MySqlCommand

        Try
            sqlcomm.Connection = myConn

            sqlcomm.CommandText = "SELECT idcluster, cluster FROM cluster WHERE idgroup_area=@idgroup_area"
            ' The area id is passed as a parameter, not joined into the SQL text.
            sqlcomm.Parameters.AddWithValue("@idgroup_area", idgroup_area)

            sqldt.Clear()
            adapter1.SelectCommand = sqlcomm
            myDataSetCluster.Tables.Clear()
            adapter1.Fill(myDataSetCluster, "cluster")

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
            sqldt.Dispose()
            adapter1.Dispose()
            sqlcomm.Dispose()
        End Try
    End Sub

    Private Sub FillDataRank()
        Dim sqldt As New DataTable
        Dim adapter1 As New MySqlDataAdapter
        Dim sqlcomm As New MySqlCommand

        Try
            sqlcomm.Connection = myConn

            sqlcomm.CommandText = "SELECT idrank, rank FROM rank"

            sqldt.Clear()
            adapter1.SelectCommand = sqlcomm
            myDataSetRank.Tables.Clear()
            adapter1.Fill(myDataSetRank, "rank")

            If myDataSetRank.Tables(0).Rows.Count > 0 Then
                ComboBoxRank.DataSource = myDataSetRank.Tables(0)
                ComboBoxRank.DisplayMember = "rank"
                ComboBoxRank.ValueMember = "idrank"
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            sqldt.Dispose()
            adapter1.Dispose()
            sqlcomm.Dispose()
        End Try
    End Sub

#End Region

#Region "MyBindingSource"

    ''' <summary>
    ''' Reloads the whole client view when the selection changes, but only once the initial load has
    ''' finished.
    ''' </summary>
    Private Sub DataGridView1_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs)
        If Not loaded_data Then Return
        RefreshClient()
    End Sub


#End Region

#Region "Images"

    ''' <summary>
    ''' Turns a stored image blob into an Image. It returns Nothing for a null array or for bytes
    ''' the image decoder rejects, because the exception is swallowed.
    ''' </summary>
    Private Function GetImageFromByteArray(ByVal picData As Byte()) As Image
        If picData Is Nothing Then
            Return Nothing
        End If

        Dim pic As Image = Nothing
        Dim startOLE As Integer = 0

        ' When the first two bytes match this fixed marker, decoding starts 78 bytes in. Otherwise
        ' the whole array is decoded.
        If picData(0) = 21 AndAlso picData(1) = 28 Then
            startOLE = 1
        End If

        Dim offset As Integer = IIf(startOLE <> 0, 78, 0)
        Try
            ' The stream is left open, because Image.FromStream needs its stream to stay open for
            ' as long as the image is used.
            Dim stream As New MemoryStream(picData, offset, picData.Length - offset)
            pic = Image.FromStream(stream)
        Catch ex As Exception
            ' ignore
        End Try
        Return pic
    End Function

    ''' <summary>
    ''' Shows the client photo and signature from the first row of the image dataset. Both boxes are
    ''' cleared first, so a client with no stored image never shows the previous client's pictures.
    ''' </summary>
    Private Sub LoadPicture()
        Try
            PictureBoxClient.Image = Nothing
            PictureBoxSignature.Image = Nothing
            If myDataSetClientImage.Tables(0).Rows.Count > 0 Then
                ' DBNull columns are skipped and their box stays empty. Zoom scales the image to
                ' fit without changing its aspect ratio.
                If Not IsDBNull(myDataSetClientImage.Tables(0).Rows(0)("client_image")) Then
                    PictureBoxClient.Image = GetImageFromByteArray(myDataSetClientImage.Tables(0).Rows(0)("client_image"))
                    PictureBoxClient.SizeMode = PictureBoxSizeMode.Zoom
                End If

                If Not IsDBNull(myDataSetClientImage.Tables(0).Rows(0)("signature")) Then
                    PictureBoxSignature.Image = GetImageFromByteArray(myDataSetClientImage.Tables(0).Rows(0)("signature"))
                    PictureBoxSignature.SizeMode = PictureBoxSizeMode.Zoom
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region

#Region "Save"

    ''' <summary>
    ''' Writes pending client, beneficiary and image edits to the database. It returns True only
    ''' when every step succeeds. Any exception stops the remaining steps and is reported by
    ''' matching words in its message.
    ''' </summary>
    Private Function SaveDataTable() As Boolean
        Dim retval As Boolean = False
        Try
            Cursor = Cursors.WaitCursor
            ' DoEvents lets the wait cursor paint before the database work blocks the UI thread.
            Application.DoEvents()

            ' Validate and EndEdit push uncommitted grid and control edits into the datasets, so
            ' HasChanges sees them.
            Me.Validate()
            myBindingSourceClient.EndEdit()
            myBindingSourceBeneficiary.EndEdit()

            If myDataSetClient.HasChanges Then
                myAdapterClient.Update(myDataSetClient.Tables(0))
                ' In add mode the new client's id is read back after the insert and stored in row
                ' 0. Images saved below then get a valid idclient.
                If Add_Mode Then
                    Client_ID = GetLastID()
                    myDataSetClient.Tables(0).Rows(0).Item("idclient") = Client_ID
                End If
            End If

            If myDataSetBeneficiary.HasChanges Then
                myAdapterBeneficiary.Update(myDataSetBeneficiary.Tables(0))
            End If

            ' An empty picture box clears the stored image on the existing row. If no image row
            ' exists, nothing is added.
            If PictureBoxClient.Image Is Nothing Then
                If myDataSetClientImage.Tables(0).Rows.Count > 0 Then
                    myDataSetClientImage.Tables(0).Rows(0)("client_image") = DBNull.Value
                End If
            Else
                'the following code can save an image to database
                Dim myMemoryStream As MemoryStream = New MemoryStream()
                ' The image is saved in its own original format, so the stored bytes keep the
                ' format it was loaded or picked in.
                PictureBoxClient.Image.Save(myMemoryStream, PictureBoxClient.Image.RawFormat)
                Dim myData() As Byte = myMemoryStream.ToArray()
                myMemoryStream.Close()

                ' Only one image row per client is kept: row 0 is updated when present, otherwise
                ' a new row is added with the client id.
                If myDataSetClientImage.Tables(0).Rows.Count > 0 Then
                    myDataSetClientImage.Tables(0).Rows(0)("client_image") = myData
                Else
                    Dim drowimage As DataRow
                    drowimage = myDataSetClientImage.Tables(0).NewRow
                    drowimage("idclient") = Client_ID
                    drowimage("client_image") = myData
                    myDataSetClientImage.Tables(0).Rows.Add(drowimage)
                End If
            End If

            ' The signature follows the same rules as the photo. It shares row 0, so when the
            ' photo step just added a row, this step updates that same row.
            If PictureBoxSignature.Image Is Nothing Then
                If myDataSetClientImage.Tables(0).Rows.Count > 0 Then
                    myDataSetClientImage.Tables(0).Rows(0)("signature") = DBNull.Value
                End If
            Else
                'the following code can save an image to database
                Dim myMemoryStream5 As MemoryStream = New MemoryStream()
                PictureBoxSignature.Image.Save(myMemoryStream5, PictureBoxSignature.Image.RawFormat)
                Dim myData5() As Byte = myMemoryStream5.ToArray()
                myMemoryStream5.Close()

                If myDataSetClientImage.Tables(0).Rows.Count > 0 Then
                    myDataSetClientImage.Tables(0).Rows(0)("signature") = myData5
                Else
                    Dim drowimage As DataRow
                    drowimage = myDataSetClientImage.Tables(0).NewRow
                    drowimage("idclient") = Client_ID
                    drowimage("signature") = myData5
                    myDataSetClientImage.Tables(0).Rows.Add(drowimage)
                End If
            End If
            myBindingSourceClientImage.EndEdit()
            ' The image table is written on every save, even when neither picture changed.
            myAdapterClientImage.Update(myDataSetClientImage.Tables(0))

            retval = True

        Catch ex As Exception
            ' Known database errors are shown as friendlier messages. "Packets" is mapped to an
            ' image-too-large message; any other error shows its raw text.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Packets*" Then
                MsgBox("Image size is too large. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If
        Finally
            Cursor = Cursors.Default
        End Try
        Return retval
    End Function

#End Region

#Region "Add Records"

    Private Sub ToolStripButtonAddBeneficiary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AddNewRecord_Beneficiary()
    End Sub

    ''' <summary>
    ''' Adds a blank beneficiary row for the current client. Non-admin users need AddRight. The
    ''' client is saved first, so Client_ID is set and earlier edits are not lost. If the save
    ''' fails, no row is added.
    ''' </summary>
    Private Sub AddNewRecord_Beneficiary()
        Try
            If gbAdminStatus = False Then
                If AddRight = False Then
                    Exit Sub
                End If
            End If

            If SaveDataTable() = False Then
                Exit Sub
            End If

            ' Clearing the filter makes sure the new row is visible before MoveLast selects it.
            myBindingSourceBeneficiary.Filter = ""
            Dim NewRow As DataRow
            NewRow = myDataSetBeneficiary.Tables(0).NewRow()

            NewRow("idclient") = Client_ID
            NewRow("name") = DBNull.Value
            NewRow("relation") = DBNull.Value
            ' The entry date comes from the server rather than the local clock, and the row is
            ' stamped with the logged-in user.
            NewRow("date_entered") = GetServerDate()
            NewRow("idusers") = gsUserID
            myDataSetBeneficiary.Tables(0).Rows.Add(NewRow)
            myBindingSourceBeneficiary.MoveLast()

            DataGridViewBeneficiary.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region

#Region "Delete"

    ''' <summary>
    ''' Only admins can delete. The No button is the default, so pressing Enter does not delete.
    ''' </summary>
    Private Sub ToolStripButtonTrandetDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If gbAdminStatus = False Then
                Exit Sub
            End If
            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                ' RemoveCurrent marks the row deleted in the dataset. The adapter Update then
                ' sends the delete to the database.
                myBindingSourceBeneficiary.RemoveCurrent()
                myBindingSourceBeneficiary.EndEdit()
                myAdapterBeneficiary.Update(myDataSetBeneficiary.Tables(0))

                MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Reloads clusters for the newly selected area, but only after the initial load has finished.
    ''' </summary>
    Private Sub ComboBoxGroup_Area_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxGroup_Area.SelectedIndexChanged
        If Not loaded_data Then Return

        FillDataCluster(ComboBoxGroup_Area.SelectedValue)
    End Sub

#Region "Refresh"
    ''' <summary>
    ''' Reloads everything shown for the current Client_ID in a fixed order, then returns to the
    ''' first tab.
    ''' </summary>
    Private Sub RefreshClient()
        Application.DoEvents()
        RefreshTotals()

        FillDataClient()

        Application.DoEvents()

        ' The image table is first filled for client id 0, so Tables(0) exists and the boxes are
        ' blank even when FillDataClientImage returns early because Client_ID is Nothing.
        ' LoadPicture and SaveDataTable both read Tables(0).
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
        FillDataLoanHistory()
        FillDataLoanHistoryDetails()
        FillDataLoanHistoryDetails2()
        ViewInterest2()

        ' For non-admin users without the privacy right, Client_ID is cleared if any of the three
        ' account checks returns True. The original id is kept in idclient, so all three checks
        ' still run against the real client.
        If gbAdminStatus = False And privacy_Right = False And privacy_account_check = True Then
            Dim idclient As Integer = Client_ID
            If PrivacyCheckClientTransaction(privacy_account_1, idclient, privacy_account_amount) = True Then
                Client_ID = Nothing
            End If
            If PrivacyCheckClientTransaction(privacy_account_2, idclient, privacy_account_amount2) = True Then
                Client_ID = Nothing
            End If
            If PrivacyCheckClientTransaction(privacy_account_3, idclient, privacy_account_amount3) = True Then
                Client_ID = Nothing
            End If
        End If

        ' These run after the privacy check, so they and the head-account lookup below see the
        ' cleared Client_ID when a check matched.
        FillDataAccounts()
        FillDataAccountsDetails()

        TextBoxHeadAccount.Text = ""
        'update head account info
        head_account_info = GetHeadAccount(Client_ID)
        ' A field still at Nothing means no head account was found, and the text box stays blank.
        If head_account_info.idclient <> Nothing Then
            TextBoxHeadAccount.Text = head_account_info.client_code + " " + head_account_info.client_name
        End If

        TabControl1.SelectedIndex = 0
    End Sub


#End Region

#Region "Head Account"

    ''' <summary>
    ''' Finds the head account linked to a sub-account id. It returns the head client's id, code and
    ''' account name from the first matching row, or a value with all three fields Nothing when
    ''' there is no match or the query fails.
    ''' </summary>
    Private Function GetHeadAccount(ByVal sub_account_id As String) As CLIENT_INFO
        Dim myCommand As New MySqlCommand
        Dim adapter1 As New MySqlDataAdapter
        Dim dt As New DataTable
        Dim client_info As CLIENT_INFO
        client_info.idclient = Nothing
        client_info.client_code = Nothing
        client_info.client_name = Nothing

        Try
            myCommand.Connection = myConn
            myCommand.CommandText = "SELECT h.head_account_id, c.client_code, c.account_name, c.idclient FROM head_account h LEFT JOIN client c ON h.head_account_id=c.idclient" + _
                                    " WHERE sub_account_id=@sub_account_id"
            myCommand.Parameters.AddWithValue("@sub_account_id", sub_account_id)
            adapter1.SelectCommand = myCommand
            adapter1.Fill(dt)
            If dt.Rows.Count > 0 Then
                Dim head_account_id As String
                Dim head_account_name As String

                head_account_id = dt.Rows(0)("client_code")
                head_account_name = dt.Rows(0)("account_name")

                client_info.idclient = dt.Rows(0)("idclient")
                client_info.client_code = dt.Rows(0)("client_code")
                client_info.client_name = dt.Rows(0)("account_name")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myCommand.Dispose()
            adapter1.Dispose()
            dt.Dispose()
        End Try
        Return client_info
    End Function

#End Region

    Private Sub ButtonViewImage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonViewImage.Click
        ' The viewer reads the client id from its field, so it is set before the dialog opens.
        fImageLargeDisplay.idclient_pass = Client_ID
        fImageLargeDisplay.ShowDialog()
    End Sub
End Class
