' Loads and saves the data behind the client verification form: lookup combo boxes, loan and
' loan-history detail sets, the client photo and signature, and beneficiaries, all through MySQL
' data adapters and form-level datasets. RefreshClient is the hub; it reloads every section for
' the current Client_ID in a fixed order. The loaded_data flag suppresses selection-driven reloads
' while controls are being bound. SaveDataTable writes the client, beneficiary and image tables in
' that order, so that a client ID assigned in add mode is known before image rows are created.
' Most fill methods do nothing while Client_ID is 0, which is how an unselected or privacy-blocked
' client is kept from loading.
Imports MySql.Data.MySqlClient
Imports System.IO

Imports PririBex.My.Resources
Imports Microsoft.Reporting.WinForms
Imports System.Data.OleDb
Partial Public Class frmClientVerification
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the detail rows for the loan selected in DataGridViewLoans into myDataSetLoansDetails2
    ''' without binding any control, unlike FillDataLoanHistoryDetails. The adapter is rebuilt on
    ''' each call because its query depends on the loan's GL codes.
    ''' </summary>
    Private Sub FillDataLoansDetails2()
        Dim i As Integer
        Dim GLInfo As New ModuleStructures.GL_INFO
        Try
            If Client_ID = 0 Then Exit Sub
            GLInfo = New ModuleStructures.GL_INFO
            Dim GLCodeListValue As String = ""
            Dim GLCodeListInterest As String = ""
            Dim GLCodeListService As String = ""
            Dim add_on As Boolean = False
            Dim diminishing As Boolean = False
            ' With an empty grid, i stays 0 and all three codes stay empty, but the adapter is
            ' still built and filled with idloan 0.
            If DataGridViewLoans.Rows.Count > 0 Then
                i = CType(DataGridViewLoans.CurrentRow.Cells("idloan").Value, Integer)
                diminishing = CType(DataGridViewLoans.CurrentRow.Cells("diminishing").Value, Boolean)
                GLCodeListValue = CType(DataGridViewLoans.CurrentRow.Cells("idgl41").Value, String)
                ' GetGLCodeName turns the loan's GL code into a GL_INFO record that carries both
                ' the regular and the diminishing variants of the interest and service codes.
                GLInfo = GetGLCodeName(GLCodeListValue)
                ' The diminishing flag picks the code pair. For a diminishing loan,
                ' interest_code_dim and service_code_dim are passed to the query; otherwise
                ' interest_code and service_code are used.
                If diminishing Then
                    GLCodeListInterest = GLInfo.interest_code_dim
                    GLCodeListService = GLInfo.service_code_dim
                Else
                    GLCodeListInterest = GLInfo.interest_code
                    GLCodeListService = GLInfo.service_code
                End If
            End If
            ' Clearing the tables lets Fill create a fresh "loandetails" table instead of adding
            ' rows to the previous loan's table.
            myDataSetLoansDetails2.Tables.Clear()
            myAdapterLoansDetails2 = CreateAdapterCommands_Verification_LoansDetailsEdit(GLCodeListValue, GLCodeListInterest, GLCodeListService)
            myAdapterLoansDetails2.SelectCommand.Parameters("@idloan").Value = i
            myAdapterLoansDetails2.Fill(myDataSetLoansDetails2, "loandetails")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same lookup as FillDataLoansDetails2, but for the row selected in DataGridViewLoanHistory.
    ''' The result is bound to DataGridViewLoanHistoryDetail through
    ''' myBindingSourceLoanHistoryDetails.
    ''' </summary>
    Private Sub FillDataLoanHistoryDetails()
        Dim i As Integer
        Dim GLInfo As New ModuleStructures.GL_INFO
        Try
            If Client_ID = 0 Then Exit Sub
            GLInfo = New ModuleStructures.GL_INFO
            Dim GLCodeListValue As String = ""
            Dim GLCodeListInterest As String = ""
            Dim GLCodeListService As String = ""
            Dim add_on As Boolean = False
            Dim service_add_on As Boolean = False
            Dim diminishing As Boolean = False
            If DataGridViewLoanHistory.Rows.Count > 0 Then
                i = CType(DataGridViewLoanHistory.CurrentRow.Cells("idloan_history").Value, Integer)
                GLCodeListValue = CType(DataGridViewLoanHistory.CurrentRow.Cells("idgl4_history").Value, String)
                ' add_on and service_add_on are read from the row but do not affect the query
                ' built below.
                add_on = CType(DataGridViewLoanHistory.CurrentRow.Cells("addon_history").Value, Boolean)
                service_add_on = CType(DataGridViewLoanHistory.CurrentRow.Cells("service_add_on_history").Value, Boolean)
                diminishing = CType(DataGridViewLoanHistory.CurrentRow.Cells("diminishing_history").Value, Boolean)
                GLInfo = GetGLCodeName(GLCodeListValue)
                If diminishing Then
                    GLCodeListInterest = GLInfo.interest_code_dim
                    GLCodeListService = GLInfo.service_code_dim
                Else
                    GLCodeListInterest = GLInfo.interest_code
                    GLCodeListService = GLInfo.service_code
                End If
            End If
            myDataSetLoanHistoryDetails.Tables.Clear()
            myAdapterLoanHistoryDetails = CreateAdapterCommands_Verification_LoanHistoryDetails(GLCodeListValue, GLCodeListInterest, GLCodeListService)
            myAdapterLoanHistoryDetails.SelectCommand.Parameters("@idloan").Value = i
            myAdapterLoanHistoryDetails.Fill(myDataSetLoanHistoryDetails, "loandetails")
            ' Binding is re-pointed at Tables(0) on every call, because Tables.Clear above
            ' discarded the table the binding source held before.
            myBindingSourceLoanHistoryDetails.DataSource = myDataSetLoanHistoryDetails.Tables(0)
            DataGridViewLoanHistoryDetail.DataSource = myBindingSourceLoanHistoryDetails
            ' Moves the detail grid to the last row fetched.
            myBindingSourceLoanHistoryDetails.MoveLast()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the same history-loan details as FillDataLoanHistoryDetails into a second dataset
    ''' using a different adapter builder, and binds nothing.
    ''' </summary>
    Private Sub FillDataLoanHistoryDetails2()
        Dim i As Integer
        Dim GLInfo As New ModuleStructures.GL_INFO
        Try
            If Client_ID = 0 Then Exit Sub
            GLInfo = New ModuleStructures.GL_INFO
            Dim GLCodeListValue As String = ""
            Dim GLCodeListInterest As String = ""
            Dim GLCodeListService As String = ""
            Dim add_on As Boolean = False
            Dim diminishing As Boolean = False
            If DataGridViewLoanHistory.Rows.Count > 0 Then
                i = CType(DataGridViewLoanHistory.CurrentRow.Cells("idloan_history").Value, Integer)
                diminishing = CType(DataGridViewLoanHistory.CurrentRow.Cells("diminishing_history").Value, Boolean)
                GLCodeListValue = CType(DataGridViewLoanHistory.CurrentRow.Cells("idgl4_history").Value, String)
                GLInfo = GetGLCodeName(GLCodeListValue)
                If diminishing Then
                    GLCodeListInterest = GLInfo.interest_code_dim
                    GLCodeListService = GLInfo.service_code_dim
                Else
                    GLCodeListInterest = GLInfo.interest_code
                    GLCodeListService = GLInfo.service_code
                End If
            End If
            myDataSetLoanHistoryDetails2.Tables.Clear()
            myAdapterLoanHistoryDetails2 = CreateAdapterCommands_Verification_LoanHistoryDetails2(GLCodeListValue, GLCodeListInterest, GLCodeListService)
            myAdapterLoanHistoryDetails2.SelectCommand.Parameters("@idloan").Value = i
            myAdapterLoanHistoryDetails2.Fill(myDataSetLoanHistoryDetails2, "loandetails")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Fetches the image row for Client_ID into myDataSetClientImage and draws it through
    ''' LoadPicture. It does nothing when Client_ID is 0.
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
    ''' Reloads the client category lookup on the shared connection myConn, using a throwaway
    ''' adapter and command that are disposed in Finally.
    ''' </summary>
    Private Sub FillDataClient_Category()
        Dim myData As New DataTable
        Dim myAdapter As MySqlDataAdapter = New MySqlDataAdapter
        Dim myCommand As MySqlCommand = New MySqlCommand
        Try
            myCommand.Connection = myConn
            myCommand.CommandText = "SELECT idclient_category, client_category FROM client_category"
            myData.Clear()
            myAdapter.SelectCommand = myCommand
            ' The dataset is cleared so Fill creates a new Tables(0). The combo box is rebound
            ' only when rows came back, so an empty result leaves it on its earlier DataSource.
            myDataSetClient_Category.Tables.Clear()
            myAdapter.Fill(myDataSetClient_Category)
            If myDataSetClient_Category.Tables(0).Rows.Count > 0 Then
                ' DataSource is set before DisplayMember and ValueMember; SelectedValue then
                ' returns idclient_category while the name is shown.
                ComboBoxClient_Category.DataSource = myDataSetClient_Category.Tables(0)
                ComboBoxClient_Category.DisplayMember = "client_category"
                ComboBoxClient_Category.ValueMember = "idclient_category"
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myData.Dispose()
            myAdapter.Dispose()
            myCommand.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as FillDataClient_Category, for the client type lookup. ButtonType_Click calls
    ''' it again after its dialog closes.
    ''' </summary>
    Private Sub FillDataClient_Client_Type()
        Dim myData As New DataTable
        Dim myAdapter As MySqlDataAdapter = New MySqlDataAdapter
        Dim myCommand As MySqlCommand = New MySqlCommand
        Try
            myCommand.Connection = myConn
            myCommand.CommandText = "SELECT idclient_type, client_type FROM client_type"
            myData.Clear()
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
            myData.Dispose()
            myAdapter.Dispose()
            myCommand.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern, for the branch lookup.
    ''' </summary>
    Private Sub FillDataClient_Client_Branch()
        Dim myData As New DataTable
        Dim myAdapter As MySqlDataAdapter = New MySqlDataAdapter
        Dim myCommand As MySqlCommand = New MySqlCommand
        Try
            myCommand.Connection = myConn
            myCommand.CommandText = "SELECT idclient_branch, client_branch FROM client_branch"
            myData.Clear()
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
            myData.Dispose()
            myAdapter.Dispose()
            myCommand.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Loads the group areas, then loads the clusters of the area the combo box selects after
    ''' binding, so the cluster list matches the area shown.
    ''' </summary>
    Private Sub FillDataGroup_Area()
        Dim myData As New DataTable
        Dim myAdapter As MySqlDataAdapter = New MySqlDataAdapter
        Dim myCommand As MySqlCommand = New MySqlCommand
        Try
            myCommand.Connection = myConn
            myCommand.CommandText = "SELECT idgroup_area, group_area FROM group_area"

            myData.Clear()
            myAdapter.SelectCommand = myCommand

            myDataSetGroup_Area.Tables.Clear()
            myAdapter.Fill(myDataSetGroup_Area, "group_area")


            If myDataSetGroup_Area.Tables(0).Rows.Count > 0 Then
                ComboBoxGroup_Area.DataSource = myDataSetGroup_Area.Tables(0)
                ComboBoxGroup_Area.DisplayMember = "group_area"
                ComboBoxGroup_Area.ValueMember = "idgroup_area"
                FillDataCluster(CType(ComboBoxGroup_Area.SelectedValue, String))
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myData.Dispose()
            myAdapter.Dispose()
            myCommand.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Loads the clusters belonging to one group area into ComboBoxCluster. The area ID is passed
    ''' as a query parameter rather than joined into the SQL text.
    ''' </summary>
    Private Sub FillDataCluster(ByVal idgroup_area As String)
        Dim myData As New DataTable
        Dim myAdapter As MySqlDataAdapter = New MySqlDataAdapter
        Dim myCommand As MySqlCommand = New MySqlCommand
        Try
            myCommand.Connection = myConn
            myCommand.CommandText = "SELECT idcluster, cluster FROM cluster WHERE idgroup_area=@idgroup_area"
            ' If() turns a Nothing area ID into an empty string, so the parameter always has a
            ' value even when no area is selected.
            myCommand.Parameters.AddWithValue("@idgroup_area", If(idgroup_area, ""))
            myData.Clear()
            myAdapter.SelectCommand = myCommand

            myDataSetCluster.Tables.Clear()
            myAdapter.Fill(myDataSetCluster, "cluster")

            ' When no rows come back, the combo box is bound to the empty table.
            If myDataSetCluster.Tables(0).Rows.Count > 0 Then
                ComboBoxCluster.DataSource = myDataSetCluster.Tables(0)
                ComboBoxCluster.DisplayMember = "cluster"
                ComboBoxCluster.ValueMember = "idcluster"
            Else
                ' Binding the empty table replaces the previous area's clusters, so no clusters
                ' from another area stay selectable.
                ComboBoxCluster.DataSource = myDataSetCluster.Tables(0)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myData.Dispose()
            myAdapter.Dispose()
            myCommand.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern as the other lookups, for the rank list. ButtonRank_Click calls it again after
    ''' fRank closes.
    ''' </summary>
    Private Sub FillDataRank()
        Dim myData As New DataTable
        Dim myAdapter As MySqlDataAdapter = New MySqlDataAdapter
        Dim myCommand As MySqlCommand = New MySqlCommand
        Try
            myCommand.Connection = myConn
            myCommand.CommandText = "SELECT idrank, rank FROM rank"
            myData.Clear()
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
            myData.Dispose()
            myAdapter.Dispose()
            myCommand.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' Has no Handles clause. When it is wired up, it reloads the whole client on selection change,
    ''' but only once loaded_data is True.
    ''' </summary>
    Private Sub DataGridView1_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If loaded_data = False Then Exit Sub
        RefreshClient()
    End Sub

    ''' <summary>
    ''' Decodes a stored image blob into an Image. It returns Nothing for a Nothing array or for
    ''' bytes that Image.FromStream cannot read, because the empty Catch swallows the decode error.
    ''' </summary>
    Private Function GetImageFromByteArray(ByVal picData As Byte()) As Image
        If picData Is Nothing Then Return Nothing
        Dim ignoreBytes As Integer
        ' When the first two bytes are &H15 and &H1C, decoding starts 78 bytes into the array; any
        ' other blob is decoded from byte 0.
        If picData(0) = &H15 AndAlso picData(1) = &H1C Then
            ignoreBytes = 1
        Else
            ignoreBytes = 0
        End If
        Dim dataOffset As Integer
        dataOffset = CType(IIf(ignoreBytes <> 0, 78, 0), Integer)
        Dim myImage As Image = Nothing
        Try

            ' The stream covers picData from dataOffset to the end. For a 1000-byte blob with that
            ' prefix, it reads 922 bytes starting at offset 78.
            Dim stream = New MemoryStream(picData, dataOffset, picData.Length - dataOffset)
            myImage = Image.FromStream(stream)
        Catch
        End Try
        Return myImage
    End Function
    ''' <summary>
    ''' Shows the photo and signature from row 0 of the image table. Both picture boxes are blanked
    ''' first, so a client without an image row, or with DBNull columns, shows nothing rather than
    ''' the previous client's pictures.
    ''' </summary>
    Private Sub LoadPicture()
        Try
            PictureBoxClient.Image = Nothing
            PictureBoxSignature.Image = Nothing
            If myDataSetClientImage.Tables(0).Rows.Count > 0 Then
                If Not IsDBNull(myDataSetClientImage.Tables(0).Rows(0)("client_image")) Then

                    PictureBoxClient.Image = GetImageFromByteArray(CType(myDataSetClientImage.Tables(0).Rows(0)("client_image"), Byte()))
                    PictureBoxClient.SizeMode = PictureBoxSizeMode.Zoom
                End If
                If Not IsDBNull(myDataSetClientImage.Tables(0).Rows(0)("signature")) Then

                    PictureBoxSignature.Image = GetImageFromByteArray(CType(myDataSetClientImage.Tables(0).Rows(0)("signature"), Byte()))
                    PictureBoxSignature.SizeMode = PictureBoxSizeMode.Zoom
                End If

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Commits all pending edits for the client, beneficiaries and images, and returns True only
    ''' when every step, including the final image update, completes without an exception.
    ''' </summary>
    Private Function SaveDataTable() As Boolean
        SaveDataTable = False
        Try
            Cursor = Cursors.WaitCursor
            ' DoEvents lets the wait cursor paint before the database work blocks the UI thread.
            Application.DoEvents()
            ' Validate, then EndEdit, pushes values still sitting in bound controls into their
            ' DataRows; without this, HasChanges could miss the last edit.
            Validate()

            myBindingSourceClient.EndEdit()
            myBindingSourceBeneficiary.EndEdit()

            If myDataSetClient.HasChanges Then
                myAdapterClient.Update(myDataSetClient.Tables(0))
                ' In add mode, the new client's generated ID is fetched right after the insert and
                ' written back into row 0. Beneficiary and image rows created later then use the
                ' real ID instead of the old Client_ID.
                If Add_Mode Then
                    Client_ID = CType(GetLastID(), Integer)
                    myDataSetClient.Tables(0).Rows(0)("idclient") = Client_ID

                End If
            End If
            If myDataSetBeneficiary.HasChanges Then
                myAdapterBeneficiary.Update(myDataSetBeneficiary.Tables(0))
            End If
            ' A cleared picture box writes DBNull into the existing image row; if there is no row,
            ' nothing is created.
            If PictureBoxClient.Image Is Nothing Then
                If myDataSetClientImage.Tables(0).Rows.Count > 0 Then
                    myDataSetClientImage.Tables(0).Rows(0)("client_image") = DBNull.Value
                End If
            Else
                Dim data As Byte()
                Dim mstream As New MemoryStream()
                ' The image is re-encoded in its own RawFormat so the stored bytes keep the format
                ' it was loaded or pasted in.
                PictureBoxClient.Image.Save(mstream, PictureBoxClient.Image.RawFormat)

                data = mstream.ToArray()
                mstream.Close()
                If myDataSetClientImage.Tables(0).Rows.Count > 0 Then
                    myDataSetClientImage.Tables(0).Rows(0)("client_image") = data
                Else
                    ' When the client has no image row yet, a new one is added with idclient set.
                    ' The signature block below reuses that row, because Rows.Count is then above
                    ' 0.
                    Dim drow As DataRow
                    drow = myDataSetClientImage.Tables(0).NewRow
                    drow("idclient") = Client_ID
                    drow("client_image") = data
                    myDataSetClientImage.Tables(0).Rows.Add(drow)
                End If

            End If
            If PictureBoxSignature.Image Is Nothing Then
                If myDataSetClientImage.Tables(0).Rows.Count > 0 Then
                    myDataSetClientImage.Tables(0).Rows(0)("signature") = DBNull.Value
                End If
            Else
                Dim data As Byte()
                Dim mstream As New MemoryStream()
                PictureBoxSignature.Image.Save(mstream, PictureBoxSignature.Image.RawFormat)

                data = mstream.ToArray()
                mstream.Close()
                If myDataSetClientImage.Tables(0).Rows.Count > 0 Then
                    myDataSetClientImage.Tables(0).Rows(0)("signature") = data
                Else
                    Dim drow As DataRow
                    drow = myDataSetClientImage.Tables(0).NewRow
                    drow("idclient") = Client_ID
                    drow("signature") = data
                    myDataSetClientImage.Tables(0).Rows.Add(drow)
                End If
            End If
            myBindingSourceClientImage.EndEdit()
            ' The image adapter's Update runs on every save, whether or not the picture boxes
            ' changed; the other two tables are updated only when HasChanges is set.
            myAdapterClientImage.Update(myDataSetClientImage.Tables(0))
            SaveDataTable = True

        Catch ex As Exception
            ' Error text is matched with Like wildcards. Any message containing "Column" is shown
            ' as an empty-column warning, "Duplicate" as a duplicate entry, and "Packets" as an
            ' oversized image; anything else is shown as-is.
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
            ' Runs on both success and failure, so the wait cursor never stays on after an
            ' exception.
            Cursor = Cursors.Default

        End Try
    End Function

    Private Sub ToolStripButtonAddBeneficiary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AddNewRecord_Beneficiary()
    End Sub

    ''' <summary>
    ''' Adds a blank beneficiary row for the current client. The client is saved first, so in add
    ''' mode the row gets the newly assigned Client_ID; if that save fails, no row is added.
    ''' </summary>
    Private Sub AddNewRecord_Beneficiary()
        Try
            ' The exit happens only when the user is neither admin nor holds AddRight; either one
            ' is enough to continue.
            If gbAdminStatus = False And AddRight = False Then Exit Sub
            If SaveDataTable() = False Then Exit Sub

            ' Clearing the filter keeps the new row visible, so MoveLast below lands on it.
            myBindingSourceBeneficiary.Filter = ""

            Dim drow As DataRow
            drow = myDataSetBeneficiary.Tables(0).NewRow
            drow("idclient") = Client_ID
            drow("name") = DBNull.Value
            drow("relation") = DBNull.Value
            ' The entry date comes from the server via GetServerDate, and the user ID from
            ' gsUserID.
            drow("date_entered") = GetServerDate()
            drow("idusers") = gsUserID
            myDataSetBeneficiary.Tables(0).Rows.Add(drow)
            myBindingSourceBeneficiary.MoveLast()

            DataGridViewBeneficiary.Focus()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Admin-only delete of the current beneficiary. RemoveCurrent marks the row deleted, and the
    ''' adapter's Update sends the DELETE right away instead of waiting for SaveDataTable.
    ''' </summary>
    Private Sub ToolStripButtonTrandetDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If gbAdminStatus = False Then Exit Sub
            ' DefaultButton2 makes No the default answer, so pressing Enter does not delete.
            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Critical, Text) = MsgBoxResult.Yes Then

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
    ''' Each of these buttons opens a modal maintenance dialog, then reloads its combo box so
    ''' entries added or edited there appear at once.
    ''' </summary>
    Private Sub ButtonType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonType.Click
        fClientType.ShowDialog()
        FillDataClient_Client_Type()
    End Sub

    Private Sub ButtonBranch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBranch.Click
        fClientBranch.ShowDialog()
        FillDataClient_Client_Branch()
    End Sub

    Private Sub ButtonGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGroup.Click
        fGroupArea.ShowDialog()
        FillDataGroup_Area()
    End Sub

    Private Sub ButtonCluster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCluster.Click
        ' The cluster dialog receives the selected group area before it opens, and the cluster
        ' list is reloaded for that same area afterwards.
        fCluster.idgroup_area_pass = ComboBoxGroup_Area.SelectedValue
        fCluster.ShowDialog()
        FillDataCluster(CType(ComboBoxGroup_Area.SelectedValue, String))
    End Sub

    ''' <summary>
    ''' Reloads the clusters when the area changes. The loaded_data guard skips this while data is
    ''' being loaded, since binding the combo box can raise this event.
    ''' </summary>
    Private Sub ComboBoxGroup_Area_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxGroup_Area.SelectedIndexChanged
        If loaded_data = False Then Exit Sub
        FillDataCluster(CType(ComboBoxGroup_Area.SelectedValue, String))
    End Sub

    Private Sub ButtonRank_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRank.Click
        fRank.ShowDialog()
        FillDataRank()
    End Sub

    ''' <summary>
    ''' Reloads every section of the form for Client_ID in a fixed order: totals and client record,
    ''' image, beneficiaries, debit accounts, loans with their details and interest, loan history
    ''' with its details and interest, then the privacy check, and last the accounts.
    ''' </summary>
    Private Sub RefreshClient()
        Application.DoEvents()
        RefreshTotals()
        FillDataClient()
        Application.DoEvents()
        ' The image table is first filled with idclient 0, so Tables(0) exists even when
        ' FillDataClientImage exits early on a zero Client_ID; LoadPicture and SaveDataTable both
        ' index Tables(0).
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
        ' Details are filled after FillDataLoans, because they read the current row of the loans
        ' grid; ViewInterest follows them.
        FillDataLoansDetails2()
        ViewInterest()

        FillDataLoanHistory()
        FillDataLoanHistoryDetails()
        FillDataLoanHistoryDetails2()
        ViewInterest2()

        ' Runs only for a non-admin without privacy_Right and only when privacy_account_check is
        ' on. And binds tighter than AndAlso, so all three conditions must hold.
        If gbAdminStatus = False And privacy_Right = False AndAlso privacy_account_check = True Then
            ' client_tmp keeps the original ID, so all three checks test the same client even
            ' after an earlier check has set Client_ID to 0.
            Dim client_tmp As Integer = Client_ID
            If PrivacyCheckClientTransaction(privacy_account_1, client_tmp, privacy_account_amount) = True Then
                ' Any one of the three checks returning True zeroes Client_ID. This happens after
                ' the loan and history fills, so only the two account fills below see the cleared
                ' ID.
                Client_ID = 0
            End If
            If PrivacyCheckClientTransaction(privacy_account_2, client_tmp, privacy_account_amount2) = True Then
                Client_ID = 0
            End If
            If PrivacyCheckClientTransaction(privacy_account_3, client_tmp, privacy_account_amount3) = True Then
                Client_ID = 0
            End If
        End If

        FillDataAccounts()
        FillDataAccountsDetails()

    End Sub
    ''' <summary>
    ''' Passes the current client ID to the large image dialog before showing it.
    ''' </summary>
    Private Sub ButtonViewImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonViewImage.Click
        fImageLargeDisplay.idclient_pass = Client_ID
        fImageLargeDisplay.ShowDialog()
    End Sub

    ''' <summary>
    ''' After a client is picked, loaded_data is held False while the header fields are set, so
    ''' selection handlers do not reload mid-update; it is set True again before the single full
    ''' RefreshClient.
    ''' </summary>
    Private Sub ButtonSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSearch.Click

        If fSelectClient.ShowDialog = Windows.Forms.DialogResult.OK Then
            Application.DoEvents()
            loaded_data = False
            Client_ID = fSelectClient.Idclient_return
            TextBoxClientCodeHead.Text = fSelectClient.client_code_return
            TextBoxClientNameHead.Text = fSelectClient.client_name_return
            loaded_data = True
            RefreshClient()
        End If
    End Sub

    ''' <summary>
    ''' Reloads the account details for the newly selected account row, but only once the form has
    ''' finished loading.
    ''' </summary>
    Private Sub DataGridViewAccounts_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridViewAccounts.SelectionChanged
        If loaded_data = False Then Exit Sub
        FillDataAccountsDetails()
    End Sub

End Class
