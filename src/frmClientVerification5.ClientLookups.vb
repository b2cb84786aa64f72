' Loads and saves the client data behind the client verification form: lookup combo boxes, the
' selected loan's ledger, the client's photo and signature, beneficiaries and the head account
' link. RefreshClient is the central sequence. It reloads every panel for the current Client_ID in
' a fixed order, and its privacy check may set Client_ID to 0 before the account data is loaded.
' Most loaders follow one pattern: clear a form-level DataSet, set the adapter parameter from
' Client_ID or the selected loan-history row, fill, then rebind. SaveDataTable writes client,
' beneficiary and image changes back through their adapters, and it also runs before a beneficiary
' row is added. Most methods catch errors and show them in a message box instead of rethrowing.
Imports MySql.Data.MySqlClient
Imports System.Data.Common
Imports Microsoft.Reporting.WinForms
Imports System.IO

Partial Public Class frmClientVerification5
    Inherits System.Windows.Forms.Form

    ' CLIENT===================================================================================================================
    Private Sub FillDataLoanHistoryDetails()
        ' Builds the ledger grid for the loan selected in DataGridViewLoanHistory. It picks the
        ' interest and service GL codes that apply to that loan, fills the detail table, then
        ' computes a running balance row by row and shows the final figure as the principal
        ' balance.
        Try
            ' With no client selected nothing is reloaded, so the grid keeps whatever it showed
            ' before.
            If Client_ID = 0 Then Exit Sub
            Dim gl As GL_INFO
            ' Stays 0 when the history grid is empty, so the query below then runs with @idloan =
            ' 0 and empty code strings.
            Dim idloan_h As Integer

            Dim gl_code_orig As String = ""
            Dim interest_code As String = ""
            Dim service_code As String = ""

            Dim diminishing As Boolean = False
            Dim add_on = False
            Dim service_add_on = False

            If DataGridViewLoanHistory.Rows.Count > 0 Then
                idloan_h = DataGridViewLoanHistory.CurrentRow.Cells("idloan_h").Value
                gl_code_orig = DataGridViewLoanHistory.CurrentRow.Cells("idgl4_h").Value
                add_on = DataGridViewLoanHistory.CurrentRow.Cells("addon_h").Value ' 0 interest only, 1 interest and services
                service_add_on = DataGridViewLoanHistory.CurrentRow.Cells("service_add_on_h").Value ' 0 no service, 1 service included
                diminishing = DataGridViewLoanHistory.CurrentRow.Cells("diminishing_h").Value ' 0 no change, 1 new diminishing interest

                gl = GetGLCodeName(gl_code_orig)

                ' A code is looked up only when its flag is set; otherwise it stays an empty
                ' string. Example: add_on True, diminishing False and service_add_on False give
                ' interest_code = gl.interest_code and service_code = "".
                If add_on Then ' Update interest id and name
                    If diminishing Then
                        interest_code = gl.interest_code_dim
                    Else
                        interest_code = gl.interest_code
                    End If
                End If
                If service_add_on Then ' Update service id and name
                    If diminishing Then
                        service_code = gl.service_code_dim
                    Else
                        service_code = gl.service_code
                    End If
                End If
            End If

            ' Tables are cleared first so the fill creates a fresh "loandetails" table instead of
            ' merging into old rows. The adapter is rebuilt on each call because its command
            ' depends on the three codes.
            myDataSetLoanHistoryDetails.Tables.Clear()
            myAdapterLoanHistoryDetails = CreateAdapterCommands_Verification_LoanHistoryDetails_3(gl_code_orig, interest_code, service_code)
            myAdapterLoanHistoryDetails.SelectCommand.Parameters("@idloan").Value = idloan_h
            myAdapterLoanHistoryDetails.Fill(myDataSetLoanHistoryDetails, "loandetails")
            myBindingSourceLoanHistoryDetails.DataSource = myDataSetLoanHistoryDetails.Tables(0)
            DataGridViewLoanHistoryDetail.DataSource = myBindingSourceLoanHistoryDetails

            With myDataSetLoanHistoryDetails.Tables(0)
                Dim balance As Double = 0
                Dim debit As Double = 0
                Dim credit As Double = 0
                ' The balance accumulates debit minus credit in row order, so it depends on the
                ' query's ordering. Example: rows (1000, 0) then (0, 250) give balances 1000 and
                ' 750, and 750 ends up in TextBoxPrincipalBalance2.
                For i = 0 To .Rows.Count - 1 Step 1
                    debit = .Rows(i)("debit")
                    credit = .Rows(i)("credit")
                    balance += debit - credit
                    ' Writes into grid cells at the same index as the table row, relying on the
                    ' grid rows following the table's order right after binding.
                    DataGridViewLoanHistoryDetail.Rows(i).Cells("balance_h").Value = balance
                    ' Item numbers start at 0, not 1.
                    DataGridViewLoanHistoryDetail.Rows(i).Cells("item_no_h").Value = i
                Next

                TextBoxPrincipalBalance2.Text = FormatNumber(balance, 2, TriState.True, TriState.True)
            End With
            ' Moves to the newest entry so the latest balance is the visible row.
            myBindingSourceLoanHistoryDetails.MoveLast()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the second loan-history dataset for the selected loan without binding it to a grid
    ''' here. Unlike FillDataLoanHistoryDetails, it always passes both interest and service codes
    ''' and adds the fines code.
    ''' </summary>
    Private Sub FillDataLoanHistoryDetails2()
        Try
            If Client_ID = 0 Then Exit Sub
            Dim gl As GL_INFO
            Dim idloan As Integer

            Dim gl_code_orig As String = ""
            Dim interest_code As String = ""
            Dim service_code As String = ""
            Dim fines_code As String = ""

            Dim diminishing As Boolean = False
            Dim add_on = False

            If DataGridViewLoanHistory.Rows.Count > 0 Then
                idloan = DataGridViewLoanHistory.CurrentRow.Cells("idloan_h").Value
                diminishing = DataGridViewLoanHistory.CurrentRow.Cells("diminishing_h").Value ' 0 no change, 1 new diminishing interest
                gl_code_orig = DataGridViewLoanHistory.CurrentRow.Cells("idgl4_h").Value

                gl = GetGLCodeName(gl_code_orig)

                ' The diminishing flag alone picks between the _dim and plain interest and service
                ' codes; fines_code has no diminishing variant.
                If diminishing Then ' Update interest id and name
                    interest_code = gl.interest_code_dim
                    service_code = gl.service_code_dim
                Else
                    interest_code = gl.interest_code
                    service_code = gl.service_code
                End If

                fines_code = gl.fines_code
            End If

            myDataSetLoanHistoryDetails2.Tables.Clear()
            myAdapterLoanHistoryDetails2 = CreateAdapterCommands_Verification_LoanHistoryDetails2_3(gl_code_orig, interest_code, service_code, fines_code)
            myAdapterLoanHistoryDetails2.SelectCommand.Parameters("@idloan").Value = idloan
            myAdapterLoanHistoryDetails2.Fill(myDataSetLoanHistoryDetails2, "loandetails")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the client's photo and signature row by Client_ID, then pushes it into the picture
    ''' boxes through LoadPicture.
    ''' </summary>
    Private Sub FillDataClientImage()
        Try
            If Client_ID = 0 Then Exit Sub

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
    ''' Fills the category combo box from client_category. The combo is bound only when rows come
    ''' back, so an empty result leaves any earlier binding in place.
    ''' </summary>
    Private Sub FillDataClient_Category()
        Dim myTable As New DataTable
        Dim myAdapter As New MySqlDataAdapter
        Dim myCommand As New MySqlCommand
        Try
            myCommand.Connection = myConn
            myCommand.CommandText = "SELECT idclient_category, client_category FROM client_category"
            myTable.Clear()
            myAdapter.SelectCommand = myCommand
            myDataSetClient_Category.Tables.Clear()
            myAdapter.Fill(myDataSetClient_Category)
            If myDataSetClient_Category.Tables(0).Rows.Count > 0 Then
                ComboBoxClient_Category.DataSource = myDataSetClient_Category.Tables(0)
                ComboBoxClient_Category.DisplayMember = "client_category"
                ComboBoxClient_Category.ValueMember = "idclient_category"
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myTable.Dispose()
            myAdapter.Dispose()
            myCommand.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Fills the client type combo box the same way; an empty result keeps the previous binding.
    ''' </summary>
    Private Sub FillDataClient_Client_Type()
        Dim myTable As New DataTable
        Dim myAdapter As New MySqlDataAdapter
        Dim myCommand As New MySqlCommand
        Try
            myCommand.Connection = myConn
            myCommand.CommandText = "SELECT idclient_type, client_type FROM client_type"
            myTable.Clear()
            myAdapter.SelectCommand = myCommand
            myDataSetClient_Type.Tables.Clear()
            myAdapter.Fill(myDataSetClient_Type)
            If myDataSetClient_Type.Tables(0).Rows.Count > 0 Then
                ComboBoxClientType.DataSource = myDataSetClient_Type.Tables(0)
                ComboBoxClientType.DisplayMember = "client_type"
                ComboBoxClientType.ValueMember = "idclient_type"
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myTable.Dispose()
            myAdapter.Dispose()
            myCommand.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Fills the branch combo box the same way; an empty result keeps the previous binding.
    ''' </summary>
    Private Sub FillDataClient_Client_Branch()
        Dim myTable As New DataTable
        Dim myAdapter As New MySqlDataAdapter
        Dim myCommand As New MySqlCommand
        Try
            myCommand.Connection = myConn
            myCommand.CommandText = "SELECT idclient_branch, client_branch FROM client_branch"
            myTable.Clear()
            myAdapter.SelectCommand = myCommand
            myDataSetClientBranch.Tables.Clear()
            myAdapter.Fill(myDataSetClientBranch)
            If myDataSetClientBranch.Tables(0).Rows.Count > 0 Then
                ComboBoxBranch.DataSource = myDataSetClientBranch.Tables(0)
                ComboBoxBranch.DisplayMember = "client_branch"
                ComboBoxBranch.ValueMember = "idclient_branch"
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myTable.Dispose()
            myAdapter.Dispose()
            myCommand.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Binds group areas, then loads the clusters of whichever area the combo selects after
    ''' binding, because the SelectedIndexChanged handler does nothing until loaded_data is set.
    ''' </summary>
    Private Sub FillDataGroup_Area()
        Dim myTable As New DataTable
        Dim myAdapter As New MySqlDataAdapter
        Dim myCommand As New MySqlCommand
        Try
            myCommand.Connection = myConn
            myCommand.CommandText = "SELECT idgroup_area, group_area FROM group_area"
            myTable.Clear()
            myAdapter.SelectCommand = myCommand
            myDataSetGroup_Area.Tables.Clear()
            myAdapter.Fill(myDataSetGroup_Area, "group_area")
            If myDataSetGroup_Area.Tables(0).Rows.Count > 0 Then
                ComboBoxGroup_Area.DataSource = myDataSetGroup_Area.Tables(0)
                ComboBoxGroup_Area.DisplayMember = "group_area"
                ComboBoxGroup_Area.ValueMember = "idgroup_area"

                FillDataCluster(ComboBoxGroup_Area.SelectedValue)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myTable.Dispose()
            myAdapter.Dispose()
            myCommand.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Loads the clusters that belong to one group area, passed as a parameter to the query.
    ''' </summary>
    Private Sub FillDataCluster(ByVal idgroup_area As String)
        Dim myTable As New DataTable
        Dim myAdapter As New MySqlDataAdapter
        Dim myCommand As New MySqlCommand
        Try
            myCommand.Connection = myConn
            myCommand.CommandText = "SELECT idcluster, cluster FROM cluster WHERE idgroup_area=@idgroup_area"
            myCommand.Parameters.AddWithValue("@idgroup_area", idgroup_area)
            myTable.Clear()
            myAdapter.SelectCommand = myCommand
            myDataSetCluster.Tables.Clear()
            myAdapter.Fill(myDataSetCluster, "cluster")
            If myDataSetCluster.Tables(0).Rows.Count > 0 Then
                ComboBoxCluster.DataSource = myDataSetCluster.Tables(0)
                ComboBoxCluster.DisplayMember = "cluster"
                ComboBoxCluster.ValueMember = "idcluster"
            Else
                ' The empty table is bound too, so clusters from a previously selected area do not
                ' stay in the list.
                ComboBoxCluster.DataSource = myDataSetCluster.Tables(0)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myTable.Dispose()
            myAdapter.Dispose()
            myCommand.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Fills the rank combo box; as with the other lookups, an empty result keeps the previous
    ''' binding.
    ''' </summary>
    Private Sub FillDataRank()
        Dim myTable As New DataTable
        Dim myAdapter As New MySqlDataAdapter
        Dim myCommand As New MySqlCommand
        Try
            myCommand.Connection = myConn
            myCommand.CommandText = "SELECT idrank, rank FROM rank"
            myTable.Clear()
            myAdapter.SelectCommand = myCommand
            myDataSetRank.Tables.Clear()
            myAdapter.Fill(myDataSetRank, "rank")
            If myDataSetRank.Tables(0).Rows.Count > 0 Then
                ComboBoxRank.DataSource = myDataSetRank.Tables(0)
                ComboBoxRank.DisplayMember = "rank"
                ComboBoxRank.ValueMember = "idrank"
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myTable.Dispose()
            myAdapter.Dispose()
            myCommand.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Reloads every panel when the selected row changes, but only after loaded_data is set, so
    ''' selection events raised while the form is still populating are ignored.
    ''' </summary>
    Private Sub DataGridView1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If loaded_data = False Then Exit Sub
        RefreshClient()
    End Sub

    ''' <summary>
    ''' Turns a stored byte array into an Image. It returns Nothing for a null array and for bytes
    ''' that Image.FromStream cannot decode.
    ''' </summary>
    Private Function GetImageFromByteArray(ByVal picData As Byte()) As Image
        If picData Is Nothing Then
            Return Nothing
        End If

        Dim CeckWith As Integer

        ' When the first two bytes equal the fixed pair &H15, &H1C, decoding starts &H4E (78)
        ' bytes into the array; otherwise it starts at byte 0.
        If picData(0) = &H15 AndAlso picData(1) = &H1C Then
            CeckWith = 1
        Else
            CeckWith = 0
        End If

        Dim CeckWithConut As Integer = IIf(CeckWith <> 0, &H4E, &H0)

        Dim img As Image = Nothing

        Try
            Dim ms As New System.IO.MemoryStream(picData, CeckWithConut, picData.Length - CeckWithConut)
            ' Any decoding exception is swallowed, which leaves img as Nothing, so the picture box
            ' simply shows no image.
            img = Drawing.Image.FromStream(ms)
        Catch
        End Try
        Return img
    End Function

    ''' <summary>
    ''' Clears both picture boxes first so a client without images does not show the previous
    ''' client's. Only the first row of the image table is used, and each column is checked
    ''' separately so a missing photo does not block the signature.
    ''' </summary>
    Private Sub LoadPicture()
        Try
            PictureBoxClient.Image = Nothing
            PictureBoxSignature.Image = Nothing
            If myDataSetClientImage.Tables(0).Rows.Count > 0 Then
                If IsDBNull(myDataSetClientImage.Tables(0).Rows(0).Item("client_image")) = False Then
                    PictureBoxClient.Image = GetImageFromByteArray(myDataSetClientImage.Tables(0).Rows(0).Item("client_image"))
                    PictureBoxClient.SizeMode = PictureBoxSizeMode.Zoom
                End If
                If IsDBNull(myDataSetClientImage.Tables(0).Rows(0).Item("signature")) = False Then
                    PictureBoxSignature.Image = GetImageFromByteArray(myDataSetClientImage.Tables(0).Rows(0).Item("signature"))
                    PictureBoxSignature.SizeMode = PictureBoxSizeMode.Zoom
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Saves pending client, beneficiary and image edits in that order. Returns True only if every
    ''' update finishes without an exception.
    ''' </summary>
    Private Function SaveDataTable() As Boolean
        SaveDataTable = False
        Try
            Cursor = Cursors.WaitCursor
            ' DoEvents lets the wait cursor appear before the blocking database work.
            System.Windows.Forms.Application.DoEvents()

            ' Validate and EndEdit commit edits still open in bound controls and grids; without
            ' them the last typed values would not count as changes.
            Me.Validate()
            myBindingSourceClient.EndEdit()
            myBindingSourceBeneficiary.EndEdit()
            If myDataSetClient.HasChanges Then
                myAdapterClient.Update(myDataSetClient.Tables(0))
                ' In add mode the new key comes from GetLastID after the insert and is written
                ' back into row 0. Image and beneficiary rows created afterwards then carry the
                ' real Client_ID.
                If Add_Mode Then
                    Client_ID = GetLastID()
                    myDataSetClient.Tables(0).Rows(0).Item("idclient") = Client_ID
                End If
            End If
            If myDataSetBeneficiary.HasChanges Then
                myAdapterBeneficiary.Update(myDataSetBeneficiary.Tables(0))
            End If

            ' A cleared picture box sets the column to DBNull on an existing row; if no image row
            ' exists, nothing is added.
            If PictureBoxClient.Image Is Nothing Then
                If myDataSetClientImage.Tables(0).Rows.Count > 0 Then
                    myDataSetClientImage.Tables(0).Rows(0).Item("client_image") = System.DBNull.Value
                End If
            Else
                Dim bytes() As Byte

                Dim fs As New System.IO.MemoryStream
                ' The image is saved in its own RawFormat, so the stored bytes keep the format it
                ' was loaded in.
                PictureBoxClient.Image.Save(fs, PictureBoxClient.Image.RawFormat)
                bytes = fs.ToArray
                fs.Close()
                ' If no image row exists, a new one is created for Client_ID. The signature step
                ' below then finds that row and updates it instead of adding a second one.
                If myDataSetClientImage.Tables(0).Rows.Count > 0 Then
                    myDataSetClientImage.Tables(0).Rows(0).Item("client_image") = bytes
                Else
                    Dim RowClientImage As DataRow = myDataSetClientImage.Tables(0).NewRow
                    RowClientImage.Item("idclient") = Client_ID
                    RowClientImage.Item("client_image") = bytes
                    myDataSetClientImage.Tables(0).Rows.Add(RowClientImage)
                End If
            End If
            If PictureBoxSignature.Image Is Nothing Then
                If myDataSetClientImage.Tables(0).Rows.Count > 0 Then
                    myDataSetClientImage.Tables(0).Rows(0).Item("signature") = System.DBNull.Value
                End If
            Else
                Dim bytes() As Byte

                Dim fs As New System.IO.MemoryStream
                PictureBoxSignature.Image.Save(fs, PictureBoxSignature.Image.RawFormat)
                bytes = fs.ToArray
                fs.Close()
                If myDataSetClientImage.Tables(0).Rows.Count > 0 Then
                    myDataSetClientImage.Tables(0).Rows(0).Item("signature") = bytes
                Else
                    Dim RowClientImage As DataRow = myDataSetClientImage.Tables(0).NewRow
                    RowClientImage.Item("idclient") = Client_ID
                    RowClientImage.Item("signature") = bytes
                    myDataSetClientImage.Tables(0).Rows.Add(RowClientImage)
                End If
            End If

            ' The image table is always sent to the adapter, even when nothing in it changed.
            myBindingSourceClientImage.EndEdit()
            myAdapterClientImage.Update(myDataSetClientImage.Tables(0))
            SaveDataTable = True
        Catch ex As Exception
            ' Exceptions are mapped to friendlier messages by matching words in the message text.
            ' Anything else shows the raw message, and the function returns False.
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
            ' The cursor is restored whether the save succeeded or failed.
            Cursor = Cursors.Default
        End Try
    End Function

    Private Sub ToolStripButtonAddBeneficiary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AddNewRecord_Beneficiary()
    End Sub

    ''' <summary>
    ''' Adds a blank beneficiary row for the current client after saving pending work.
    ''' </summary>
    Private Sub AddNewRecord_Beneficiary()
        Try
            ' Exits only when the user is neither an admin nor has add rights.
            If gbAdminStatus = False And AddRight = False Then Exit Sub

            ' Saving first means an unsaved new client gets its Client_ID before the beneficiary
            ' row takes it; if the save fails, no row is added.
            If SaveDataTable() = False Then Exit Sub

            ' Clearing the filter keeps the new row visible, so MoveLast lands on it.
            myBindingSourceBeneficiary.Filter = ""

            Dim myRowBeneficiary As DataRow
            myRowBeneficiary = myDataSetBeneficiary.Tables(0).NewRow
            myRowBeneficiary.Item("idclient") = Client_ID
            myRowBeneficiary.Item("name") = System.DBNull.Value
            myRowBeneficiary.Item("relation") = System.DBNull.Value
            ' The row is stamped with the value from GetServerDate and the user id in gsUserID.
            myRowBeneficiary.Item("date_entered") = GetServerDate()
            myRowBeneficiary.Item("idusers") = gsUserID
            myDataSetBeneficiary.Tables(0).Rows.Add(myRowBeneficiary)

            myBindingSourceBeneficiary.MoveLast()
            DataGridViewBeneficiary.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the current beneficiary, for admins only. The confirmation defaults to No, and the
    ''' removal is written to the database at once instead of waiting for SaveDataTable.
    ''' </summary>
    Private Sub ToolStripButtonTrandetDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If gbAdminStatus = False Then Exit Sub
            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.Critical Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                myBindingSourceBeneficiary.RemoveCurrent()
                myBindingSourceBeneficiary.EndEdit()
                myAdapterBeneficiary.Update(myDataSetBeneficiary.Tables(0))
                MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads clusters when another group area is picked. It is skipped during the initial load,
    ''' where FillDataGroup_Area loads them itself.
    ''' </summary>
    Private Sub ComboBoxGroup_Area_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxGroup_Area.SelectedIndexChanged
        If loaded_data = False Then Exit Sub
        FillDataCluster(ComboBoxGroup_Area.SelectedValue)
    End Sub

    ''' <summary>
    ''' Reloads every panel for the current Client_ID, and the order matters. The client and loan
    ''' panels load first; then the privacy check may set Client_ID to 0, so the account panels and
    ''' the head-account lookup that follow run with 0.
    ''' </summary>
    Private Sub RefreshClient()
        System.Windows.Forms.Application.DoEvents()
        RefreshTotals()
        FillDataClient()
        System.Windows.Forms.Application.DoEvents()

        ' The image table is refilled with id 0 and the pictures are cleared before
        ' FillDataClientImage runs. When that call exits early for Client_ID 0, the form still has
        ' a bound image table and blank pictures.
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
        FillDataLoanHistory()
        FillDataLoanHistoryDetails()
        FillDataLoanHistoryDetails2()
        ViewInterest2()

        ' The privacy check runs only for a non-admin user without privacy_Right, and only when
        ' privacy_account_check is on.
        If gbAdminStatus = False And privacy_Right = False AndAlso privacy_account_check = True Then
            ' The original id is kept because Client_ID may already be 0 after the first check,
            ' and the later checks still need the real client.
            Dim checked_client_id As Integer = Client_ID
            If PrivacyCheckClientTransaction(privacy_account_1, checked_client_id, privacy_account_amount) = True Then
                Client_ID = 0
            End If
            If PrivacyCheckClientTransaction(privacy_account_2, checked_client_id, privacy_account_amount2) = True Then
                Client_ID = 0
            End If
            If PrivacyCheckClientTransaction(privacy_account_3, checked_client_id, privacy_account_amount3) = True Then
                Client_ID = 0
            End If
        End If

        FillDataAccounts()
        FillDataAccountsDetails()

        TextBoxHeadAccount.Text = ""
        ' GetHeadAccount returns default fields when no row is found, so the box stays empty;
        ' otherwise it shows the code and name separated by a space.
        head_account_info = GetHeadAccount(Client_ID)
        If head_account_info.idclient <> Nothing Then ' there is head account
            TextBoxHeadAccount.Text = head_account_info.client_code + " " + head_account_info.client_name
        End If
    End Sub

    ''' <summary>
    ''' Finds the head account linked to a sub account through head_account, joining client for its
    ''' code and name. Only the first matching row is used.
    ''' </summary>
    Private Function GetHeadAccount(ByVal sub_account_id As String) As CLIENT_INFO
        Dim myCommand As New MySql.Data.MySqlClient.MySqlCommand
        Dim myAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter
        Dim myTable As New DataTable

        ' The fields are set to Nothing up front, so callers get empty fields when there is no
        ' match or the query fails.
        GetHeadAccount.idclient = Nothing
        GetHeadAccount.client_code = Nothing
        GetHeadAccount.client_name = Nothing
        Try
            myCommand.Connection = myConn
            myCommand.CommandText = "SELECT h.head_account_id, c.client_code, c.account_name, c.idclient FROM head_account h " + _
                "LEFT JOIN client c ON h.head_account_id=c.idclient WHERE sub_account_id=@sub_account_id"
            myCommand.Parameters.AddWithValue("@sub_account_id", sub_account_id)
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myTable)
            If myTable.Rows.Count > 0 Then
                Dim account_id As String = myTable.Rows(0)("client_code")
                Dim account_name As String = myTable.Rows(0)("account_name")
                GetHeadAccount.idclient = myTable.Rows(0)("idclient")
                GetHeadAccount.client_code = myTable.Rows(0)("client_code")
                GetHeadAccount.client_name = myTable.Rows(0)("account_name")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myCommand.Dispose()
            myAdapter.Dispose()
            myTable.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Passes the current Client_ID through the dialog's idclient_pass field before showing it
    ''' modally.
    ''' </summary>
    Private Sub ButtonViewImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonViewImage.Click
        fImageLargeDisplay.idclient_pass = Client_ID
        fImageLargeDisplay.ShowDialog()
    End Sub

End Class
