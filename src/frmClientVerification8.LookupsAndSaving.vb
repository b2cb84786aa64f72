' Loads the lookup lists, client pictures and loan-history ledgers for the client verification
' form, and saves edits to the client, beneficiaries and pictures back to MySQL. RefreshClient
' drives a full reload in a fixed order: totals, the client record, an empty image table, then
' images, beneficiaries, accounts, loans and loan history, with a privacy check that can reset
' Client_ID before the account and head-account lookups. Most loaders clear a form-level DataSet,
' fill it through myConn and bind it to a grid or combo box. SaveDataTable writes the client
' first, so a newly added client has its ID before its image row is written.
Imports MySql.Data.MySqlClient
Imports MySql.Data
Partial Public Class frmClientVerification8
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the ledger for the loan selected in DataGridViewLoanHistory, so that grid must already
    ''' be filled. The GL codes passed to the adapter depend on the loan's flags: interest and
    ''' service codes are used only when that charge is add-on, and the diminishing variants are
    ''' used when the loan is diminishing. If the history grid has no rows, idloan stays 0 and all
    ''' codes stay empty, and the query still runs with those values.
    ''' </summary>
    Private Sub FillDataLoanHistoryDetails()
        Try
            If Client_ID = 0 Then Exit Sub
            Dim glInfo As New GL_INFO
            Dim idgl4 As String = ""
            Dim interest_code As String = ""
            Dim service_code As String = ""
            Dim add_on As Boolean = False
            Dim service_add_on As Boolean = False
            Dim diminishing As Boolean = False
            Dim idloan As Integer
            If DataGridViewLoanHistory.Rows.Count > 0 Then
                idloan = DataGridViewLoanHistory.CurrentRow.Cells("idloan_h").Value
                idgl4 = DataGridViewLoanHistory.CurrentRow.Cells("idgl4_h").Value
                add_on = DataGridViewLoanHistory.CurrentRow.Cells("addon_h").Value
                service_add_on = DataGridViewLoanHistory.CurrentRow.Cells("service_add_on_h").Value
                diminishing = DataGridViewLoanHistory.CurrentRow.Cells("diminishing_h").Value
                ' The interest and service codes come from the GL record of the loan's idgl4;
                ' without the add-on flag each code stays an empty string.
                glInfo = GetGLCodeName(idgl4)
                If add_on Then
                    If diminishing Then
                        interest_code = glInfo.interest_code_dim
                    Else
                        interest_code = glInfo.interest_code
                    End If
                End If
                If service_add_on Then
                    If diminishing Then
                        service_code = glInfo.service_code_dim
                    Else
                        service_code = glInfo.service_code
                    End If
                End If
            End If
            'loan
            myDataSetLoanHistoryDetails.Tables.Clear()
            myAdapterLoanHistoryDetails = CreateAdapterCommands_Verification_LoanHistoryDetails_3(idgl4, interest_code, service_code)
            myAdapterLoanHistoryDetails.SelectCommand.Parameters("@idloan").Value = idloan
            myAdapterLoanHistoryDetails.Fill(myDataSetLoanHistoryDetails, "loandetails")
            ' Binding before the loop is needed because the loop writes into grid rows that exist
            ' only after the grid is bound.
            myBindingSourceLoanHistoryDetails.DataSource = myDataSetLoanHistoryDetails.Tables(0)
            Me.DataGridViewLoanHistoryDetail.DataSource = myBindingSourceLoanHistoryDetails
            With myDataSetLoanHistoryDetails.Tables(0)
                Dim balance As Double = 0
                Dim debit As Double = 0
                Dim credit As Double = 0
                ' Running balance, row by row: debit 1000 then credit 250 gives 1000 on the first
                ' row and 750 on the second. Grid row i is assumed to show table row i, which
                ' holds while the binding source is unsorted and unfiltered.
                For i = 0 To .Rows.Count - 1
                    debit = .Rows(i)("debit")
                    credit = .Rows(i)("credit")
                    balance += debit - credit
                    Me.DataGridViewLoanHistoryDetail.Rows(i).Cells("balance_h").Value = balance
                    ' item_no_h is zero-based, so the first ledger row is numbered 0.
                    Me.DataGridViewLoanHistoryDetail.Rows(i).Cells("item_no_h").Value = i
                Next
                ' The last running balance is the loan's remaining principal; it stays 0.00 when
                ' the ledger is empty.
                Me.TextBoxPrincipalBalance2.Text = FormatNumber(balance, 2, TriState.True, TriState.True, TriState.UseDefault)
            End With
            ' Moving to the last row leaves the most recent entry selected.
            myBindingSourceLoanHistoryDetails.MoveLast()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' A second ledger for the selected loan that, unlike FillDataLoanHistoryDetails, always passes
    ''' the interest and service codes whatever the add-on flags, and also passes the fines code.
    ''' Only the diminishing flag picks between the two sets of codes. The result is filled into
    ''' myDataSetLoanHistoryDetails2 and not bound to any control here.
    ''' </summary>
    Private Sub FillDataLoanHistoryDetails2()
        Try
            If Client_ID = 0 Then Exit Sub
            Dim glInfo As New GL_INFO
            Dim idgl4 As String = ""
            Dim interest_code As String = ""
            Dim service_code As String = ""
            Dim fines_code As String = ""
            Dim add_on As Boolean = False
            Dim diminishing As Boolean = False
            Dim idloan As Integer
            If DataGridViewLoanHistory.Rows.Count > 0 Then
                idloan = DataGridViewLoanHistory.CurrentRow.Cells("idloan_h").Value
                diminishing = DataGridViewLoanHistory.CurrentRow.Cells("diminishing_h").Value
                idgl4 = DataGridViewLoanHistory.CurrentRow.Cells("idgl4_h").Value
                glInfo = GetGLCodeName(idgl4)
                If diminishing Then
                    interest_code = glInfo.interest_code_dim
                    service_code = glInfo.service_code_dim
                Else
                    interest_code = glInfo.interest_code
                    service_code = glInfo.service_code
                End If
                fines_code = glInfo.fines_code
            End If
            'loan
            myDataSetLoanHistoryDetails2.Tables.Clear()
            myAdapterLoanHistoryDetails2 = CreateAdapterCommands_Verification_LoanHistoryDetails2_3(idgl4, interest_code, service_code, fines_code)
            myAdapterLoanHistoryDetails2.SelectCommand.Parameters("@idloan").Value = idloan
            myAdapterLoanHistoryDetails2.Fill(myDataSetLoanHistoryDetails2, "loandetails")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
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
    ''' Each lookup loader below follows one pattern: select id and name columns, refill its own
    ''' form-level DataSet, and bind the combo box only when rows came back, so an empty lookup
    ''' table leaves the combo's earlier binding unchanged. Errors are shown in a message box, and
    ''' the command and adapter are disposed in Finally.
    ''' </summary>
    Private Sub FillDataClient_Category()
        Dim myTableClientCategory As New DataTable
        Dim myAdapter As New MySqlDataAdapter
        Dim mySelect As New MySqlCommand
        Try
            mySelect.Connection = myConn
            mySelect.CommandText = "SELECT idclient_category, client_category FROM client_category"

            myTableClientCategory.Clear()

            myAdapter.SelectCommand = mySelect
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
            myTableClientCategory.Dispose()
            myAdapter.Dispose()
            mySelect.Dispose()
        End Try
    End Sub
    Private Sub FillDataClient_Client_Type()
        Dim myTableClientType As New DataTable
        Dim myAdapter As New MySqlDataAdapter
        Dim mySelect As New MySqlCommand
        Try
            mySelect.Connection = myConn
            mySelect.CommandText = "SELECT idclient_type, client_type FROM client_type"

            myTableClientType.Clear()

            myAdapter.SelectCommand = mySelect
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
            myTableClientType.Dispose()
            myAdapter.Dispose()
            mySelect.Dispose()
        End Try
    End Sub
    Private Sub FillDataClient_Client_Branch()
        Dim myTableClientBranch As New DataTable
        Dim myAdapter As New MySqlDataAdapter
        Dim mySelect As New MySqlCommand
        Try
            mySelect.Connection = myConn
            mySelect.CommandText = "SELECT idclient_branch, client_branch FROM client_branch"

            myTableClientBranch.Clear()

            myAdapter.SelectCommand = mySelect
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
            myTableClientBranch.Dispose()
            myAdapter.Dispose()
            mySelect.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Group areas are the parent list for clusters. Once they are bound, the cluster combo is
    ''' filled for whichever group area the combo selected first.
    ''' </summary>
    Private Sub FillDataGroup_Area()
        Dim myTableGroupArea As New DataTable
        Dim myAdapter As New MySqlDataAdapter
        Dim mySelect As New MySqlCommand
        Try
            mySelect.Connection = myConn
            mySelect.CommandText = "SELECT idgroup_area, group_area FROM group_area"

            myTableGroupArea.Clear()

            myAdapter.SelectCommand = mySelect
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
            myTableGroupArea.Dispose()
            myAdapter.Dispose()
            mySelect.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Loads the clusters of one group area into ComboBoxCluster. A Nothing argument becomes an
    ''' empty string, which matches no clusters.
    ''' </summary>
    Private Sub FillDataCluster(ByVal idgroup_area As String)
        Dim myTableClientCluster As New DataTable
        Dim myAdapter As New MySqlDataAdapter
        Dim mySelect As New MySqlCommand
        Try
            mySelect.Connection = myConn
            mySelect.CommandText = "SELECT idcluster, cluster FROM cluster WHERE idgroup_area=@idgroup_area"
            mySelect.Parameters.AddWithValue("@idgroup_area", If(idgroup_area, ""))

            myTableClientCluster.Clear()

            myAdapter.SelectCommand = mySelect
            myDataSetCluster.Tables.Clear()
            myAdapter.Fill(myDataSetCluster, "cluster")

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
            myTableClientCluster.Dispose()
            myAdapter.Dispose()
            mySelect.Dispose()
        End Try
    End Sub
    Private Sub FillDataRank()
        Dim myTableClientRank As New DataTable
        Dim myAdapter As New MySqlDataAdapter
        Dim mySelect As New MySqlCommand
        Try
            mySelect.Connection = myConn
            mySelect.CommandText = "SELECT idrank, rank FROM rank"

            myTableClientRank.Clear()

            myAdapter.SelectCommand = mySelect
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
            myTableClientRank.Dispose()
            myAdapter.Dispose()
            mySelect.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Reloads the whole client view when the selection changes, but only once loaded_data is True,
    ''' so selection changes raised before then do nothing.
    ''' </summary>
    Private Sub DataGridView1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If loaded_data = False Then Exit Sub
        RefreshClient()
    End Sub
    ''' <summary>
    ''' Turns stored bytes into an Image, returning Nothing for a null array or for bytes the Image
    ''' class cannot decode, because the decode error is swallowed.
    ''' </summary>
    Private Function GetImageFromByteArray(ByVal picData() As Byte) As Image
        If picData Is Nothing Then Return Nothing

        ' When the first two bytes are &H15 and &H1C, the first 78 bytes are skipped before
        ' decoding; for any other data decoding starts at byte 0.
        Dim offset As Integer = _
            IIf(picData(0) = &H15S AndAlso picData(1) = &H1CS, 78, 0)

        Dim pretendFile As System.IO.Stream

        ' This will hold the image.
        Dim returnImage As Image = Nothing

        ' Create a memory "file".
        Try
            pretendFile = _
                New System.IO.MemoryStream(picData, offset, picData.Length - offset)

            returnImage = Image.FromStream(pretendFile)
        Catch
        End Try

        Return returnImage
    End Function
    ''' <summary>
    ''' Clears both picture boxes first, so a client without a stored photo or signature shows
    ''' nothing, not the previous client's pictures. Only the first image row is read, and DBNull
    ''' columns are skipped.
    ''' </summary>
    Private Sub LoadPicture()
        Try
            PictureBoxClient.Image = Nothing
            PictureBoxSignature.Image = Nothing

            If myDataSetClientImage.Tables(0).Rows.Count > 0 Then
                If Not IsDBNull(myDataSetClientImage.Tables(0).Rows(0)("client_image")) Then

                    Me.PictureBoxClient.Image = GetImageFromByteArray(myDataSetClientImage.Tables(0).Rows(0)("client_image"))
                    PictureBoxClient.SizeMode = PictureBoxSizeMode.Zoom
                End If

                If Not IsDBNull(myDataSetClientImage.Tables(0).Rows(0)("signature")) Then

                    Me.PictureBoxSignature.Image = GetImageFromByteArray(myDataSetClientImage.Tables(0).Rows(0)("signature"))
                    PictureBoxSignature.SizeMode = PictureBoxSizeMode.Zoom
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Commits pending edits and writes the client, beneficiaries and pictures to the database. It
    ''' returns True only if every step succeeds. Validate and EndEdit push pending grid and control
    ''' edits into the DataSets, which HasChanges would otherwise miss.
    ''' </summary>
    Private Function SaveDataTable() As Boolean
        SaveDataTable = False

        Try
            Cursor = Cursors.WaitCursor
            Application.DoEvents()
            Me.Validate()
            Me.myBindingSourceClient.EndEdit()
            Me.myBindingSourceBeneficiary.EndEdit()

            'save client
            If myDataSetClient.HasChanges Then
                myAdapterClient.Update(myDataSetClient.Tables(0))
                If Add_Mode = True Then
                    Client_ID = GetLastID()
                    myDataSetClient.Tables(0).Rows(0).Item("idclient") = Client_ID
                End If
            End If
            'save beneficiary
            If myDataSetBeneficiary.HasChanges Then
                myAdapterBeneficiary.Update(myDataSetBeneficiary.Tables(0))
            End If

            'save image
            Dim rowImage As DataRow
            ' With no picture shown, an existing image row gets a null photo; if no row exists,
            ' nothing is added.
            If Me.PictureBoxClient.Image Is Nothing Then
                If myDataSetClientImage.Tables(0).Rows.Count > 0 Then
                    myDataSetClientImage.Tables(0).Rows(0)("client_image") = DBNull.Value
                End If
            Else
                Dim byteData() As Byte

                Dim file As New System.IO.MemoryStream

                ' The image is encoded again in its own RawFormat, and the bytes become the column
                ' value.
                Me.PictureBoxClient.Image.Save(file, Me.PictureBoxClient.Image.RawFormat)

                byteData = file.ToArray

                file.Close()

                ' Photo and signature share one row. If both are present and no row exists, the
                ' photo branch adds the row and the signature branch then finds Rows.Count > 0 and
                ' writes into that same row.
                If myDataSetClientImage.Tables(0).Rows.Count > 0 Then
                    myDataSetClientImage.Tables(0).Rows(0)("client_image") = byteData
                Else
                    rowImage = myDataSetClientImage.Tables(0).NewRow
                    rowImage("idclient") = Client_ID
                    rowImage("client_image") = byteData
                    myDataSetClientImage.Tables(0).Rows.Add(rowImage)
                End If
            End If
            If Me.PictureBoxSignature.Image Is Nothing Then
                If myDataSetClientImage.Tables(0).Rows.Count > 0 Then
                    myDataSetClientImage.Tables(0).Rows(0)("signature") = DBNull.Value
                End If
            Else
                Dim byteData() As Byte

                Dim file As New System.IO.MemoryStream

                Me.PictureBoxSignature.Image.Save(file, Me.PictureBoxSignature.Image.RawFormat)

                byteData = file.ToArray

                file.Close()

                If myDataSetClientImage.Tables(0).Rows.Count > 0 Then
                    myDataSetClientImage.Tables(0).Rows(0)("signature") = byteData
                Else
                    rowImage = myDataSetClientImage.Tables(0).NewRow
                    rowImage("idclient") = Client_ID
                    rowImage("signature") = byteData
                    myDataSetClientImage.Tables(0).Rows.Add(rowImage)
                End If
            End If
            myBindingSourceClientImage.EndEdit()
            ' The image table is written on every save, even when the pictures are unchanged.
            myAdapterClientImage.Update(myDataSetClientImage.Tables(0))

            SaveDataTable = True
        Catch ex As Exception
            ' Database errors are mapped by words in the message: text containing "Column" is
            ' reported as an empty required field, "Duplicate" as a duplicate entry, and "Packets"
            ' as an image that is too large. Any other error shows its own message.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", vbExclamation, Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", vbExclamation, Text)
            ElseIf ex.Message Like "*Packets*" Then
                MsgBox("Image size is too large. Try again.", vbExclamation, Text)
            Else
                MsgBox(ex.Message)
            End If
        Finally
            ' The wait cursor is restored whether the save succeeded or failed.
            Cursor = Cursors.Default
        End Try
    End Function
    Private Sub ToolStripButtonAddBeneficiary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AddNewRecord_Beneficiary()
    End Sub
    ''' <summary>
    ''' Adds a blank beneficiary row for the current client, for admins or users with AddRight.
    ''' Saving first makes sure Client_ID exists in the database, and a failed save aborts the add.
    ''' The new row stays only in the DataSet until the next SaveDataTable.
    ''' </summary>
    Private Sub AddNewRecord_Beneficiary()
        Try
            If gbAdminStatus = True Or AddRight = True Then
                'save first
                If SaveDataTable() = False Then Exit Sub

                ' Clearing the filter keeps the new row visible so MoveLast can select it.
                myBindingSourceBeneficiary.Filter = ""

                Dim row As DataRow = myDataSetBeneficiary.Tables(0).NewRow
                row.Item("idclient") = Client_ID
                row.Item("name") = DBNull.Value
                row.Item("relation") = DBNull.Value
                row.Item("date_entered") = GetServerDate()
                row.Item("idusers") = gsUserID
                myDataSetBeneficiary.Tables(0).Rows.Add(row)

                Me.myBindingSourceBeneficiary.MoveLast()
                DataGridViewBeneficiary.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Admin-only delete of the selected beneficiary. RemoveCurrent only marks the row as deleted,
    ''' so the adapter Update right after is what removes it from the database.
    ''' </summary>
    Private Sub ToolStripButtonTrandetDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If gbAdminStatus = True Then

                If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Text) = MsgBoxResult.Yes Then
                    myBindingSourceBeneficiary.RemoveCurrent()
                    Me.myBindingSourceBeneficiary.EndEdit()
                    Me.myAdapterBeneficiary.Update(myDataSetBeneficiary.Tables(0))

                    MsgBox("Delete successful.", vbInformation, "Delete")
                End If

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Keeps the cluster list in step with the chosen group area, once loaded_data is True.
    ''' </summary>
    Private Sub ComboBoxGroup_Area_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxGroup_Area.SelectedIndexChanged
        If loaded_data = False Then Exit Sub
        FillDataCluster(ComboBoxGroup_Area.SelectedValue)
    End Sub

    ''' <summary>
    ''' Full reload of the client view. DoEvents lets the status bar repaint between the slow steps.
    ''' </summary>
    Private Sub RefreshClient()
        MDIParent1.StatusInitial.Text = "Preparing data..."
        MDIParent1.StatusInitial.BackColor = Color.LightCoral
        Application.DoEvents()
        RefreshTotals()
        FillDataClient()
        Application.DoEvents()
        ' Filling with idclient 0 gives the image DataSet an empty table with the right columns.
        ' FillDataClientImage exits early when Client_ID is 0, and LoadPicture and SaveDataTable
        ' both read Tables(0), so they still find a table.
        myDataSetClientImage.Tables.Clear()
        myAdapterClientImage.SelectCommand.Parameters("@idclient").Value = 0
        myAdapterClientImage.Fill(myDataSetClientImage, "clientimage")
        myBindingSourceClientImage.DataSource = myDataSetClientImage.Tables(0)
        PictureBoxClient.Image = Nothing
        PictureBoxSignature.Image = Nothing
        FillDataClientImage()
        Application.DoEvents()
        FillDataBeneficiary()
        FillDataDebitAccounts()
        FillDataDebitAccountsDetails()
        FillDataLoans()
        FillDataLoansDetails()
        FillDataLoansDetails2()
        ViewInterest()
        ' Loan history must be filled before its detail methods, which read the history grid's
        ' current row.
        FillDataLoanHistory()
        FillDataLoanHistoryDetails()
        FillDataLoanHistoryDetails2()
        ViewInterest2()
        ' For users who are not admins and lack privacy_Right, when privacy_account_check is on,
        ' each of the three privacy checks can set Client_ID to 0. current_id keeps the original
        ' ID, so all three checks test the same client even after one of them has cleared it. With
        ' Client_ID at 0, the account lists and head-account lookup below run for ID 0.
        If gbAdminStatus = False And privacy_Right = False Then
            If privacy_account_check = True Then
                Dim current_id As Integer = Client_ID
                If PrivacyCheckClientTransaction(privacy_account_1, current_id, privacy_account_amount) Then
                    Client_ID = 0
                End If
                If PrivacyCheckClientTransaction(privacy_account_2, current_id, privacy_account_amount2) Then
                    Client_ID = 0
                End If
                If PrivacyCheckClientTransaction(privacy_account_3, current_id, privacy_account_amount3) Then
                    Client_ID = 0
                End If
            End If
        End If
        FillDataAccounts()
        FillDataAccountsDetails()
        TextBoxHeadAccount.Text = ""
        head_account_info = GetHeadAccount(Client_ID)
        ' idclient stays Nothing when no head account was found, so the text box is left blank.
        If head_account_info.idclient <> Nothing Then
            TextBoxHeadAccount.Text = head_account_info.client_code & " " & head_account_info.client_name
        End If
        TabControl1.SelectedIndex = 0
        MDIParent1.StatusInitial.Text = "Ready"
        MDIParent1.StatusInitial.BackColor = Color.LightGreen
    End Sub
    ''' <summary>
    ''' Looks up the head account linked to a sub-account and returns its client id, code and
    ''' account name. Every field is Nothing when no link exists or the query fails. Only the first
    ''' matching row is used, and the LEFT JOIN keeps a link row even when no client matches it.
    ''' </summary>
    Private Function GetHeadAccount(ByVal sub_account_id As String) As CLIENT_INFO
        Dim cmd As New MySqlCommand
        Dim da As New MySqlDataAdapter
        Dim dt As New DataTable

        GetHeadAccount.idclient = Nothing
        GetHeadAccount.client_code = Nothing
        GetHeadAccount.client_name = Nothing
        Try
            cmd.Connection = myConn
            cmd.CommandText = "SELECT h.head_account_id, c.client_code, c.account_name, c.idclient FROM head_account h LEFT JOIN client c ON h.head_account_id=c.idclient WHERE sub_account_id=@sub_account_id"
            cmd.Parameters.AddWithValue("@sub_account_id", If(sub_account_id, ""))
            da.SelectCommand = cmd
            da.Fill(dt)
            If dt.Rows.Count > 0 Then
                Dim head_clientcode As String = dt.Rows(0)("client_code")
                Dim head_clientname As String = dt.Rows(0)("account_name")
                GetHeadAccount.idclient = dt.Rows(0)("idclient")
                GetHeadAccount.client_code = dt.Rows(0)("client_code")
                GetHeadAccount.client_name = dt.Rows(0)("account_name")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cmd.Dispose()
            da.Dispose()
            dt.Dispose()
        End Try
    End Function
End Class
