' Loads one client's lookup lists, pictures, beneficiaries and loan history into the form's
' datasets and grids, and saves the client's edits back to MySQL. RefreshClient is the main path:
' it reloads totals, the client row, pictures, beneficiaries, debit accounts, loans and loan
' history in a fixed order, may then zero Client_ID through the privacy checks, and finally loads
' accounts and the head account. The lookup fillers bind small tables to combo boxes, and the
' group-area filler cascades into the cluster filler. SaveDataTable writes the client first, then
' beneficiaries, then the picture row, so a newly inserted client's ID is known before its picture
' row is built.
Imports MySql.Data.MySqlClient
Imports System.IO

Partial Public Class frmClientVerification7
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the ledger lines of the loan selected in the loan-history grid and fills in a running
    ''' balance per line. The interest and service GL codes passed to the adapter builder stay empty
    ''' unless the loan's add-on flags are set; the diminishing flag then chooses the "_dim" variant
    ''' of each code.
    ''' </summary>
    Private Sub FillDataLoanHistoryDetails()
        Try
            ' Client_ID 0 means no client is loaded, which RefreshClient's privacy checks can also
            ' cause, so nothing is queried.
            If Client_ID = 0 Then
                Exit Sub
            End If

            Dim gl_data As New GL_INFO
            Dim idloan As Integer
            Dim interest_code As String = ""
            Dim service_code As String = ""
            Dim idgl4 As String = ""
            Dim addon As Boolean = False
            Dim service_add_on As Boolean = False
            Dim diminishing As Boolean = False

            ' With no history rows, idloan stays 0 and the codes stay empty, but the query below
            ' still runs with those values.
            If DataGridViewLoanHistory.Rows.Count > 0 Then
                idloan = DataGridViewLoanHistory.CurrentRow.Cells("idloan_h").Value
                idgl4 = DataGridViewLoanHistory.CurrentRow.Cells("idgl4_h").Value
                addon = DataGridViewLoanHistory.CurrentRow.Cells("addon_h").Value
                service_add_on = DataGridViewLoanHistory.CurrentRow.Cells("service_add_on_h").Value
                diminishing = DataGridViewLoanHistory.CurrentRow.Cells("diminishing_h").Value

                gl_data = GetGLCodeName(idgl4)

                ' For example, addon and diminishing both true gives interest_code_dim; addon
                ' false leaves interest_code as an empty string whatever diminishing is.
                If addon Then
                    If diminishing Then
                        interest_code = gl_data.interest_code_dim
                    Else
                        interest_code = gl_data.interest_code
                    End If
                End If

                If service_add_on Then
                    If diminishing Then
                        service_code = gl_data.service_code_dim
                    Else
                        service_code = gl_data.service_code
                    End If
                End If
            End If

            ' Dropping the old tables makes Fill create a fresh table at index 0 instead of
            ' merging into the previous loan's rows.
            myDataSetLoanHistoryDetails.Tables.Clear()

            ' The adapter is rebuilt on each call because the GL and code values are handed to the
            ' builder; only @idloan is set as a parameter afterwards.
            myAdapterLoanHistoryDetails = CreateAdapterCommands_Verification_LoanHistoryDetails_3(idgl4, interest_code, service_code)

            With myAdapterLoanHistoryDetails.SelectCommand
                .Parameters("@idloan").Value = idloan
            End With

            myAdapterLoanHistoryDetails.Fill(myDataSetLoanHistoryDetails, "loandetails")

            myBindingSourceLoanHistoryDetails.DataSource = myDataSetLoanHistoryDetails.Tables(0)
            DataGridViewLoanHistoryDetail.DataSource = myBindingSourceLoanHistoryDetails

            Dim dtable As DataTable = myDataSetLoanHistoryDetails.Tables(0)

            Dim balance As Double = 0
            Dim debit As Double = 0
            Dim credit As Double = 0

            ' The balance accumulates debit minus credit in row order, e.g. lines (100, 0) then
            ' (0, 30) show 100 and 70. Values are written to grid rows by the same index, so grid
            ' order must match table order; item_no_h starts at 0.
            For counter As Integer = 0 To dtable.Rows.Count - 1
                debit = dtable.Rows(counter)("debit")
                credit = dtable.Rows(counter)("credit")
                balance = balance + (debit - credit)

                DataGridViewLoanHistoryDetail.Rows(counter).Cells("balance_h").Value = balance
                DataGridViewLoanHistoryDetail.Rows(counter).Cells("item_no_h").Value = counter
            Next

            ' The last running balance is shown as the principal balance, and it is 0.00 when the
            ' loan has no lines.
            TextBoxPrincipalBalance2.Text = FormatNumber(balance, 2, True, True)
            dtable = Nothing

            myBindingSourceLoanHistoryDetails.MoveLast()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills a second loan-history dataset for the same selected loan. Unlike
    ''' FillDataLoanHistoryDetails, it picks interest and service codes from the diminishing flag
    ''' alone, ignoring the add-on flags, and also passes the fines code. Nothing is bound here; the
    ''' result stays in myDataSetLoanHistoryDetails2, and RefreshClient calls ViewInterest2 right
    ''' after this method.
    ''' </summary>
    Private Sub FillDataLoanHistoryDetails2()
        Try

            If Client_ID = 0 Then
                Exit Sub
            End If

            Dim gl_data As New GL_INFO
            Dim idloan As Integer
            Dim interest_code As String = ""
            Dim service_code As String = ""
            Dim idgl4 As String = ""
            Dim diminishing As Boolean = False
            Dim fine_code As String = ""

            If DataGridViewLoanHistory.Rows.Count > 0 Then
                idloan = DataGridViewLoanHistory.CurrentRow.Cells("idloan_h").Value
                diminishing = DataGridViewLoanHistory.CurrentRow.Cells("diminishing_h").Value
                idgl4 = DataGridViewLoanHistory.CurrentRow.Cells("idgl4_h").Value

                gl_data = GetGLCodeName(idgl4)

                If diminishing Then
                    interest_code = gl_data.interest_code_dim
                    service_code = gl_data.service_code_dim
                Else
                    interest_code = gl_data.interest_code
                    service_code = gl_data.service_code
                End If

                fine_code = gl_data.fines_code
            End If

            myDataSetLoanHistoryDetails2.Tables.Clear()

            myAdapterLoanHistoryDetails2 = CreateAdapterCommands_Verification_LoanHistoryDetails2_3(idgl4, interest_code, service_code, fine_code)

            With myAdapterLoanHistoryDetails2.SelectCommand
                .Parameters("@idloan").Value = idloan
            End With

            myAdapterLoanHistoryDetails2.Fill(myDataSetLoanHistoryDetails2, "loandetails")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the picture row for Client_ID and shows it. The binding source must be re-pointed
    ''' because Tables.Clear drops the table it was bound to.
    ''' </summary>
    Private Sub FillDataClientImage()
        Try

            If Client_ID = 0 Then
                Exit Sub
            End If

            myDataSetClientImage.Tables.Clear()

            With myAdapterClientImage.SelectCommand
                .Parameters("@idclient").Value = Client_ID
            End With

            myAdapterClientImage.Fill(myDataSetClientImage, "clientimage")

            myBindingSourceClientImage.DataSource = myDataSetClientImage.Tables(0)

            LoadPicture()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Binds all client categories to their combo box, showing the name and storing the ID. An
    ''' empty result leaves the combo on whatever it was bound to before; any error is shown in a
    ''' message box and the command objects are still disposed.
    ''' </summary>
    Private Sub FillDataClient_Category()
        Dim dt As New DataTable
        Dim da As New MySqlDataAdapter
        Dim cmd As New MySqlCommand

        Try
            cmd.Connection = myConn

            cmd.CommandText = "SELECT idclient_category, client_category FROM client_category"

            dt.Clear()

            da.SelectCommand = cmd

            myDataSetClient_Category.Tables.Clear()

            ' With no table name given, Fill creates one default table, which is read back as
            ' Tables(0).
            da.Fill(myDataSetClient_Category)

            If myDataSetClient_Category.Tables(0).Rows.Count > 0 Then
                With ComboBoxClient_Category
                    .DataSource = myDataSetClient_Category.Tables(0)
                    .DisplayMember = "client_category"
                    .ValueMember = "idclient_category"
                End With
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dt.Dispose()
            da.Dispose()
            cmd.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as FillDataClient_Category, for client types and ComboBoxClientType.
    ''' </summary>
    Private Sub FillDataClient_Client_Type()
        Dim dt As New DataTable
        Dim da As New MySqlDataAdapter
        Dim cmd As New MySqlCommand

        Try
            cmd.Connection = myConn

            cmd.CommandText = "SELECT idclient_type, client_type FROM client_type"

            dt.Clear()

            da.SelectCommand = cmd

            myDataSetClient_Type.Tables.Clear()

            da.Fill(myDataSetClient_Type)

            If myDataSetClient_Type.Tables(0).Rows.Count > 0 Then
                With ComboBoxClientType
                    .DataSource = myDataSetClient_Type.Tables(0)
                    .DisplayMember = "client_type"
                    .ValueMember = "idclient_type"
                End With
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dt.Dispose()
            da.Dispose()
            cmd.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as FillDataClient_Category, for branches and ComboBoxBranch.
    ''' </summary>
    Private Sub FillDataClient_Client_Branch()
        Dim dt As New DataTable
        Dim da As New MySqlDataAdapter
        Dim cmd As New MySqlCommand

        Try
            cmd.Connection = myConn

            cmd.CommandText = "SELECT idclient_branch, client_branch FROM client_branch"

            dt.Clear()

            da.SelectCommand = cmd

            myDataSetClientBranch.Tables.Clear()

            da.Fill(myDataSetClientBranch)

            If myDataSetClientBranch.Tables(0).Rows.Count > 0 Then
                With ComboBoxBranch
                    .DataSource = myDataSetClientBranch.Tables(0)
                    .DisplayMember = "client_branch"
                    .ValueMember = "idclient_branch"
                End With
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dt.Dispose()
            da.Dispose()
            cmd.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Binds all group areas to their combo and then loads the clusters of the area the combo
    ''' selects after binding.
    ''' </summary>
    Private Sub FillDataGroup_Area()
        Dim dt As New DataTable
        Dim da As New MySqlDataAdapter
        Dim cmd As New MySqlCommand

        Try
            cmd.Connection = myConn

            cmd.CommandText = "SELECT idgroup_area, group_area FROM group_area"

            dt.Clear()

            da.SelectCommand = cmd

            myDataSetGroup_Area.Tables.Clear()

            da.Fill(myDataSetGroup_Area, "group_area")

            If myDataSetGroup_Area.Tables(0).Rows.Count > 0 Then
                With ComboBoxGroup_Area
                    .DataSource = myDataSetGroup_Area.Tables(0)
                    .DisplayMember = "group_area"
                    .ValueMember = "idgroup_area"
                End With
                ' The explicit call is needed because the SelectedIndexChanged handler does
                ' nothing while loaded_data is False, so binding alone does not load clusters
                ' during start-up.
                FillDataCluster(ComboBoxGroup_Area.SelectedValue)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dt.Dispose()
            da.Dispose()
            cmd.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the cluster combo with only the clusters of the given group area; the area ID is
    ''' passed as a query parameter rather than joined into the SQL text.
    ''' </summary>
    Private Sub FillDataCluster(ByVal idgroup_area As String)
        Dim dt As New DataTable
        Dim da As New MySqlDataAdapter
        Dim cmd As New MySqlCommand

        Try
            cmd.Connection = myConn

            cmd.CommandText = "SELECT idcluster, cluster FROM cluster WHERE idgroup_area=@idgroup_area"
            cmd.Parameters.AddWithValue("@idgroup_area", idgroup_area)

            dt.Clear()

            da.SelectCommand = cmd

            myDataSetCluster.Tables.Clear()

            da.Fill(myDataSetCluster, "cluster")

            ' The combo is rebound to the new result, so an area without clusters shows an empty
            ' list.
            If myDataSetCluster.Tables(0).Rows.Count > 0 Then
                With ComboBoxCluster
                    .DataSource = myDataSetCluster.Tables(0)
                    .DisplayMember = "cluster"
                    .ValueMember = "idcluster"
                End With
            Else
                ComboBoxCluster.DataSource = myDataSetCluster.Tables(0)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dt.Dispose()
            da.Dispose()
            cmd.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as FillDataClient_Category, for ranks and ComboBoxRank.
    ''' </summary>
    Private Sub FillDataRank()
        Dim dt As New DataTable
        Dim da As New MySqlDataAdapter
        Dim cmd As New MySqlCommand

        Try
            cmd.Connection = myConn

            cmd.CommandText = "SELECT idrank, rank FROM rank"

            dt.Clear()

            da.SelectCommand = cmd

            myDataSetRank.Tables.Clear()

            da.Fill(myDataSetRank, "rank")

            If myDataSetRank.Tables(0).Rows.Count > 0 Then
                With ComboBoxRank
                    .DataSource = myDataSetRank.Tables(0)
                    .DisplayMember = "rank"
                    .ValueMember = "idrank"
                End With
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dt.Dispose()
            da.Dispose()
            cmd.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the whole client on a selection change, but only after loaded_data is set, so
    ''' selection changes made while the form loads do not set off repeated reloads.
    ''' </summary>
    Private Sub DataGridView1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not loaded_data Then
            Exit Sub
        End If

        RefreshClient()
    End Sub

    ''' <summary>
    ''' Turns stored image bytes into an Image, returning Nothing for a null array or for bytes GDI+
    ''' cannot decode, since the empty Catch swallows the error.
    ''' </summary>
    Private Function GetImageFromByteArray(ByVal picData As Byte()) As Image
        If picData Is Nothing Then Return Nothing
        ' Data starting with bytes 0x15 0x1C is treated as wrapped in a header, and the fixed
        ' 78-byte block before the image data is skipped.
        Dim isOLE As Integer = If((picData(0) = &H15 AndAlso picData(1) = &H1C), 1, 0) ' 21 & 28    
        Dim skip As Integer = CInt(IIf(isOLE <> 0, 78, 0))
        Dim myImage As Image = Nothing

        Try
            ' The stream is left open because an Image made by Image.FromStream needs its stream
            ' for as long as the image is used.
            Dim mstream As MemoryStream = New MemoryStream(picData, skip, (picData.Length - skip))
            myImage = Image.FromStream(mstream)
        Catch
        End Try

        Return myImage
    End Function

    ''' <summary>
    ''' Shows the client photo and signature from the first picture row. Both boxes are cleared
    ''' first, so a client with no row or with null columns does not keep the previous client's
    ''' pictures.
    ''' </summary>
    Private Sub LoadPicture()
        Try
            PictureBoxClient.Image = Nothing
            PictureBoxSignature.Image = Nothing

            If myDataSetClientImage.Tables(0).Rows.Count > 0 Then
                If Not IsDBNull(myDataSetClientImage.Tables(0).Rows(0).Item("client_image")) Then
                    PictureBoxClient.Image = GetImageFromByteArray(myDataSetClientImage.Tables(0).Rows(0).Item("client_image"))
                    PictureBoxClient.SizeMode = PictureBoxSizeMode.Zoom
                End If

                If Not IsDBNull(myDataSetClientImage.Tables(0).Rows(0).Item("signature")) Then
                    PictureBoxSignature.Image = GetImageFromByteArray(myDataSetClientImage.Tables(0).Rows(0).Item("signature"))
                    PictureBoxSignature.SizeMode = PictureBoxSizeMode.Zoom
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the client, beneficiaries and pictures, returning True only if every step gets through
    ''' without an exception. Errors are mapped to short messages and the function returns False, so
    ''' callers such as AddNewRecord_Beneficiary can stop.
    ''' </summary>
    Private Function SaveDataTable() As Boolean
        SaveDataTable = False

        Try
            Cursor = Cursors.WaitCursor
            Application.DoEvents()

            ' Validate and EndEdit push pending grid and text edits into the datasets; without
            ' them HasChanges could miss the last edit.
            Me.Validate()

            myBindingSourceClient.EndEdit()
            myBindingSourceBeneficiary.EndEdit()

            'save client
            If myDataSetClient.HasChanges Then
                myAdapterClient.Update(myDataSetClient.Tables(0))

                ' After inserting a new client, the ID from GetLastID is written into row 0, so
                ' this code expects the new client to be the first row of the client table.
                If Add_Mode Then
                    Client_ID = GetLastID()

                    myDataSetClient.Tables(0).Rows(0).Item("idclient") = Client_ID
                End If
            End If

            'save beneficiary
            If myDataSetBeneficiary.HasChanges Then
                myAdapterBeneficiary.Update(myDataSetBeneficiary.Tables(0))
            End If

            'save picture
            If PictureBoxClient.Image Is Nothing Then
                If myDataSetClientImage.Tables(0).Rows.Count > 0 Then
                    myDataSetClientImage.Tables(0).Rows(0).Item("client_image") = DBNull.Value
                End If
            Else
                Dim bytearray As Byte()

                Dim ms As New MemoryStream

                ' The picture is saved in its own RawFormat, so the stored bytes keep the format
                ' it was loaded in.
                PictureBoxClient.Image.Save(ms, PictureBoxClient.Image.RawFormat)

                bytearray = ms.ToArray()

                ms.Close()

                If myDataSetClientImage.Tables(0).Rows.Count > 0 Then
                    myDataSetClientImage.Tables(0).Rows(0).Item("client_image") = bytearray
                Else
                    ' When no picture row exists, one is added with only idclient and this column
                    ' set. If photo and signature are both new, the photo branch adds the row and
                    ' the signature branch then finds it and updates the same row.
                    Dim row As DataRow
                    row = myDataSetClientImage.Tables(0).NewRow
                    row.Item("idclient") = Client_ID
                    row.Item("client_image") = bytearray
                    myDataSetClientImage.Tables(0).Rows.Add(row)
                End If
            End If

            'save signature
            If PictureBoxSignature.Image Is Nothing Then
                If myDataSetClientImage.Tables(0).Rows.Count > 0 Then
                    myDataSetClientImage.Tables(0).Rows(0).Item("signature") = DBNull.Value
                End If
            Else
                Dim bytearray As Byte()

                Dim ms As New MemoryStream

                PictureBoxSignature.Image.Save(ms, PictureBoxSignature.Image.RawFormat)

                bytearray = ms.ToArray()

                ms.Close()

                If myDataSetClientImage.Tables(0).Rows.Count > 0 Then
                    myDataSetClientImage.Tables(0).Rows(0).Item("signature") = bytearray
                Else
                    Dim row As DataRow
                    row = myDataSetClientImage.Tables(0).NewRow
                    row.Item("idclient") = Client_ID
                    row.Item("signature") = bytearray
                    myDataSetClientImage.Tables(0).Rows.Add(row)
                End If
            End If

            myBindingSourceClientImage.EndEdit()

            ' Update runs on every save; when the picture table has no changes it has nothing to
            ' write.
            myAdapterClientImage.Update(myDataSetClientImage.Tables(0))

            SaveDataTable = True
        Catch ex As Exception
            ' Messages are matched by substring: "Column" becomes the empty-column warning,
            ' "Duplicate" the duplicate-entry warning, and "Packets" the oversized-image warning;
            ' anything else is shown as is.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Text)
            ElseIf ex.Message Like "*Packets*" Then
                MsgBox("Image size is too large. Try again.", MsgBoxStyle.Exclamation, Text)
            Else
                MsgBox(ex.Message)
            End If
        Finally
            ' The wait cursor is restored on both success and failure.
            Cursor = Cursors.Default
        End Try
    End Function

    Private Sub ToolStripButtonAddBeneficiary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AddNewRecord_Beneficiary()
    End Sub

    ''' <summary>
    ''' Adds a blank beneficiary row for the current client, provided the user is an admin or has
    ''' the add right. Saving first is required so that a new client already has its Client_ID
    ''' before the row is tied to it; if saving fails, nothing is added.
    ''' </summary>
    Private Sub AddNewRecord_Beneficiary()
        Try
            'check user rights    
            If Not (gbAdminStatus Or AddRight) Then
                Exit Sub
            End If

            'save first    
            If Not SaveDataTable() Then
                Exit Sub
            End If

            ' The filter is cleared so the new row is not hidden from the grid.
            myBindingSourceBeneficiary.Filter = ""

            Dim row As DataRow = myDataSetBeneficiary.Tables(0).NewRow

            row("idclient") = Client_ID
            row("name") = DBNull.Value
            row("relation") = DBNull.Value
            ' The entry date comes from the server, not the local clock, and the row records the
            ' logged-in user's ID.
            row("date_entered") = GetServerDate()
            row("idusers") = gsUserID

            myDataSetBeneficiary.Tables(0).Rows.Add(row)

            ' Moves onto the newly added row so the user can type the name and relation straight
            ' away.
            myBindingSourceBeneficiary.MoveLast()

            DataGridViewBeneficiary.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the current beneficiary for admins only. The confirm box defaults to No, and
    ''' RemoveCurrent only marks the row, so the Update call is what deletes it in the database.
    ''' </summary>
    Private Sub ToolStripButtonTrandetDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            'check user rights    
            If Not (gbAdminStatus) Then
                Exit Sub
            End If

            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                myBindingSourceBeneficiary.RemoveCurrent()
                myBindingSourceBeneficiary.EndEdit()

                myAdapterBeneficiary.Update(myDataSetBeneficiary.Tables(0))

                MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ComboBoxGroup_Area_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxGroup_Area.SelectedIndexChanged
        If Not loaded_data Then
            Exit Sub
        End If

        ' Switching the area reloads the cluster list for it once loading has finished.
        FillDataCluster(ComboBoxGroup_Area.SelectedValue)
    End Sub

    ''' <summary>
    ''' Reloads everything shown for Client_ID, with the MDI status bar coral while loading and
    ''' green when done. DoEvents calls let the status text and grids repaint between the slower
    ''' fills.
    ''' </summary>
    Private Sub RefreshClient()
        MDIParent1.StatusInitial.Text = "Preparing data..."
        MDIParent1.StatusInitial.BackColor = Color.LightCoral

        Application.DoEvents()

        RefreshTotals()

        FillDataClient()

        Application.DoEvents()

        ' Filling with idclient 0 first makes sure Tables(0) exists and the old client's picture
        ' row is gone, even if FillDataClientImage exits early on Client_ID 0; LoadPicture and
        ' SaveDataTable both index Tables(0).
        myDataSetClientImage.Tables.Clear()

        With myAdapterClientImage.SelectCommand
            .Parameters("@idclient").Value = 0
        End With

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
        FillDataLoanHistory()
        FillDataLoanHistoryDetails()
        FillDataLoanHistoryDetails2()
        ViewInterest2()

        ' Runs for non-admin users without the privacy right when the privacy check is on. Any of
        ' the three account checks that returns True sets Client_ID to 0, which affects the
        ' account fills and the head-account lookup below, not the fills already done above.
        If Not gbAdminStatus And Not privacy_Right AndAlso privacy_account_check Then
            ' The original ID is kept so the second and third checks still test the real client
            ' after the first one has zeroed Client_ID.
            Dim current_client_id As Integer = Me.Client_ID

            If PrivacyCheckClientTransaction(privacy_account_1, current_client_id, privacy_account_amount) Then
                Client_ID = 0
            End If

            If PrivacyCheckClientTransaction(privacy_account_2, current_client_id, privacy_account_amount2) Then
                Client_ID = 0
            End If

            If PrivacyCheckClientTransaction(privacy_account_3, current_client_id, privacy_account_amount3) Then
                Client_ID = 0
            End If
        End If

        FillDataAccounts()
        FillDataAccountsDetails()

        TextBoxHeadAccount.Text = ""
        head_account_info = GetHeadAccount(Client_ID)

        ' With no head-account row, idclient stays Nothing and the text box stays blank.
        If Not head_account_info.idclient = Nothing Then
            TextBoxHeadAccount.Text = head_account_info.client_code & " " & head_account_info.client_name
        End If

        ' Each refresh returns the user to the first tab.
        TabControl1.SelectedIndex = 0

        MDIParent1.StatusInitial.Text = "Ready"
        MDIParent1.StatusInitial.BackColor = Color.LightGreen
    End Sub

    ''' <summary>
    ''' Looks up the head account linked to a sub-account and returns its client ID, code and name,
    ''' read from the first matching row. With no match, or after an error that is shown in a
    ''' message box, all three fields come back as Nothing.
    ''' </summary>
    Private Function GetHeadAccount(ByVal sub_account_id As String) As CLIENT_INFO
        Dim myCommand As New MySqlCommand
        Dim myDataAdapter As New MySqlDataAdapter
        Dim myDataTable As New DataTable

        Dim head_info As New CLIENT_INFO

        head_info.idclient = Nothing
        head_info.client_code = Nothing
        head_info.client_name = Nothing

        Try
            myCommand.Connection = myConn

            ' The LEFT JOIN keeps the head_account row even when no client matches
            ' head_account_id.
            myCommand.CommandText = "SELECT h.head_account_id, c.client_code, c.account_name, c.idclient FROM head_account h LEFT JOIN client c ON h.head_account_id=c.idclient WHERE sub_account_id=@sub_account_id"
            myCommand.Parameters.AddWithValue("@sub_account_id", sub_account_id)

            'fill table with data
            myDataAdapter.SelectCommand = myCommand
            myDataAdapter.Fill(myDataTable)

            If myDataTable.Rows.Count > 0 Then
                Dim member_details As String = myDataTable.Rows(0)("client_code")
                Dim member_name As String = myDataTable.Rows(0)("account_name")

                head_info.idclient = myDataTable.Rows(0)("idclient")
                head_info.client_code = myDataTable.Rows(0)("client_code")
                head_info.client_name = myDataTable.Rows(0)("account_name")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myCommand.Dispose()
            myDataAdapter.Dispose()
            myDataTable.Dispose()
        End Try

        Return head_info
    End Function

End Class
