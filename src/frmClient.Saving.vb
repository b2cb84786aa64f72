' Drives the client maintenance form: it loads lookup combo boxes, creates, saves and deletes a
' client record with its beneficiary rows and its photo and signature images, and reloads
' everything when a client is picked. Each of the three parts lives in its own DataSet with its
' own adapter and BindingSource, and edits to those datasets reach the database through the
' adapters' Update calls. Add_Mode, loaded_data, Client_ID and the two image-changed flags are
' shared across handlers: Add and Search set them, Save reads and resets them, and loaded_data
' keeps reload handlers quiet while datasets are being rebuilt. A new client's id exists only
' after its first Update, so Save must push the client row before its beneficiaries and images.
Imports MySql.Data.MySqlClient
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports Microsoft.Reporting.WinForms

Partial Public Class frmClient
    Inherits System.Windows.Forms.Form

#Region "General"

    ''' <summary>
    ''' Loads the gender lookup into myDataSetGender over the shared connection and binds the combo
    ''' box to show the name and store the id. With no rows the combo keeps whatever binding it had.
    ''' Errors go to a message box, and the command and adapter are disposed either way.
    ''' </summary>
    Private Sub FillData_Gender()
        Dim mydatatable As New DataTable
        Dim mysqlcommand As New MySqlCommand
        Dim myadapter As New MySqlDataAdapter
        Try
            mysqlcommand.Connection = myConn
            mysqlcommand.CommandText = "SELECT idgender, gender FROM gender"
            mydatatable.Clear()
            myadapter.SelectCommand = mysqlcommand
            myadapter.Fill(myDataSetGender, "gender")
            If myDataSetGender.Tables(0).Rows.Count > 0 Then
                ComboBoxGender.DataSource = myDataSetGender.Tables(0)
                ComboBoxGender.DisplayMember = "gender"
                ComboBoxGender.ValueMember = "idgender"
            End If

        Catch myerror As Exception
            MsgBox(myerror.Message)
        Finally
            mydatatable.Dispose()
            myadapter.Dispose()
            mysqlcommand.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern as the gender lookup, for civil status, filling myDataSetCivilStatus and
    ''' binding ComboBoxCivilStatus.
    ''' </summary>
    Private Sub FillData_CivilStatus()
        Dim mydatatable As New DataTable
        Dim mysqlcommand As New MySqlCommand
        Dim myadapter As New MySqlDataAdapter
        Try
            mysqlcommand.Connection = myConn
            mysqlcommand.CommandText = "SELECT idcivil_status, civil_status FROM civil_status"
            mydatatable.Clear()
            myadapter.SelectCommand = mysqlcommand
            myadapter.Fill(myDataSetCivilStatus, "civil_status")
            If myDataSetCivilStatus.Tables(0).Rows.Count > 0 Then
                ComboBoxCivilStatus.DataSource = myDataSetCivilStatus.Tables(0)
                ComboBoxCivilStatus.DisplayMember = "civil_status"
                ComboBoxCivilStatus.ValueMember = "idcivil_status"
            End If

        Catch myerror As Exception
            MsgBox(myerror.Message)
        Finally
            mydatatable.Dispose()
            myadapter.Dispose()
            mysqlcommand.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Saves the client, beneficiary and image datasets in that order, because in Add mode the
    ''' client's database id is known only after the first Update and the other rows need it.
    ''' </summary>
    Private Sub ButtonSave_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSave.Click
        ' Either the admin flag or the add right lets the save go ahead; with neither, the click
        ' does nothing.
        If Not (gbAdminStatus Or AddRight) Then Exit Sub

        'check selected record
        If String.IsNullOrEmpty(Client_ID) Then
            ' Add sets Client_ID to 0, which is not empty, so a new client passes this check; it
            ' stops saves only while Client_ID is still empty.
            MsgBox("No record")
            Exit Sub
        End If

        'check mandatory fields
        If TextBoxClientCode.Text = Nothing Or TextBoxAccountName.Text = Nothing Then
            ' VB treats a String compared with Nothing as compared with an empty string, so a
            ' blank box counts as missing; Or evaluates both sides.
            MsgBox("Client Code or Account Name is required.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        Try
            Dim SaveOK As Boolean = False
            Dim ActionDone As String = ""
            Dim modifieditem As String = ""
            Dim item_description As String = ""
            Dim client_code As String = ""
            Dim account_name As String = ""

            ActionDone = ""
            modifieditem = ""
            client_code = ""
            account_name = ""

            ' DoEvents lets the wait cursor appear before the blocking database calls.
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            ' EndEdit commits any pending edit from the bound controls into the rows; without it
            ' HasChanges could miss the last field typed.
            myBindingSourceClient.EndEdit()
            myBindingSourceBeneficiary.EndEdit()


            'main client data saving

            If myDataSetClient.HasChanges Then
                ' Code and name are read before Update so the audit text uses the values being
                ' saved; appending an empty string turns DBNull into text, e.g. a null
                ' account_name with code C001 gives "C001 - ".
                client_code = myDataSetClient.Tables(0).Rows(0).Item("client_code") & ""
                account_name = myDataSetClient.Tables(0).Rows(0).Item("account_name") & ""

                ActionDone = "UPDATE"
                ' For an existing client this single Update is the whole save and ActionDone stays
                ' UPDATE.
                myAdapterClient.Update(myDataSetClient.Tables(0))

                If Add_Mode = True Then
                    ' After the insert, GetLastID supplies the new key, which is written back into
                    ' the client row and into the beneficiary rows that were created with
                    ' Client_ID 0.
                    Client_ID = GetLastID()
                    myDataSetClient.Tables(0).Rows(0).Item("idclient") = Client_ID
                    For Each BeneficiaryRow As DataRow In myDataSetBeneficiary.Tables(0).Rows
                        ' Reading or writing a field of a deleted row throws, so deleted
                        ' beneficiary rows are skipped.
                        If BeneficiaryRow.RowState <> DataRowState.Deleted Then BeneficiaryRow.Item("idclient") = Client_ID
                    Next
                    ActionDone = "ADD"
                    myDataSetClient.Tables(0).Rows(0).Item("idusers") = gsUserID
                    ' membership falls back to the server date only when the user left it empty.
                    If IsDBNull(myDataSetClient.Tables(0).Rows(0).Item("membership")) Then
                        myDataSetClient.Tables(0).Rows(0).Item("membership") = GetServerDate()
                    End If
                    ' The key, user id and membership date changed the row after its insert, so
                    ' this second Update sends them.
                    myBindingSourceClient.EndEdit()
                    myAdapterClient.Update(myDataSetClient.Tables(0))
                End If
                item_description = client_code & " - " & account_name

                Call Add_Audit_Trail(ActionDone, "CLIENT", item_description)
                SaveOK = True

            End If
            'beneficiary data saving
            If myDataSetBeneficiary.HasChanges Then
                ' Beneficiaries are sent after the client so new rows already carry the real
                ' idclient; Update also sends their edits and deletions.
                myAdapterBeneficiary.Update(myDataSetBeneficiary.Tables(0))

                SaveOK = True
            End If


            'image_data saving

            If image_client_changed = True Then
                ' A changed but empty picture box clears the stored column only when an image row
                ' exists; with no row there is nothing to clear.
                If PictureBoxClient.Image Is Nothing Then
                    If myDataSetClientImage.Tables(0).Rows.Count > 0 Then myDataSetClientImage.Tables(0).Rows(0).Item("client_image") = DBNull.Value
                Else
                    Dim msImage As New System.IO.MemoryStream
                    Dim bImage() As Byte
                    PictureBoxClient.Image.Save(msImage, PictureBoxClient.Image.RawFormat)
                    bImage = msImage.ToArray()
                    msImage.Close()

                    ' Photo and signature share one row: if both are new for a client without a
                    ' row, the photo step adds the row and the signature step then finds
                    ' Rows.Count = 1 and fills that same row.
                    If myDataSetClientImage.Tables(0).Rows.Count > 0 Then
                        myDataSetClientImage.Tables(0).Rows(0).Item("client_image") = bImage
                    Else
                        Dim NewRow As DataRow = myDataSetClientImage.Tables(0).NewRow()
                        NewRow("idclient") = Client_ID
                        NewRow("client_image") = bImage
                        myDataSetClientImage.Tables(0).Rows.Add(NewRow)
                    End If
                End If
                ' Resetting the flag keeps a later save from re-encoding an unchanged image.
                image_client_changed = False
            End If

            If image_signature_changed = True Then
                If PictureBoxSignature.Image Is Nothing Then
                    If myDataSetClientImage.Tables(0).Rows.Count > 0 Then myDataSetClientImage.Tables(0).Rows(0).Item("signature") = DBNull.Value
                Else
                    Dim msImage As New System.IO.MemoryStream
                    Dim bImage() As Byte
                    PictureBoxSignature.Image.Save(msImage, PictureBoxSignature.Image.RawFormat)
                    bImage = msImage.ToArray()
                    msImage.Close()

                    If myDataSetClientImage.Tables(0).Rows.Count > 0 Then
                        myDataSetClientImage.Tables(0).Rows(0).Item("signature") = bImage
                    Else
                        Dim NewRow As DataRow = myDataSetClientImage.Tables(0).NewRow()
                        NewRow("idclient") = Client_ID
                        NewRow("signature") = bImage
                        myDataSetClientImage.Tables(0).Rows.Add(NewRow)
                    End If
                End If
                image_signature_changed = False
            End If

            ' HasChanges also catches the clears made by the Clear buttons, which write DBNull
            ' into the row directly instead of setting a flag.
            myBindingSourceClientImage.EndEdit()
            If myDataSetClientImage.HasChanges Then
                myAdapterClientImage.Update(myDataSetClientImage.Tables(0))

                SaveOK = True
            End If

            ' The form returns to view mode whether or not anything changed; SaveOK only decides
            ' whether the success message appears.
            ButtonDelete.Enabled = True
            ButtonAdd.Enabled = True
            btnClose.Text = "Close"
            ButtonSearch.Enabled = True
            Disable_Edit()
            Add_Mode = False
            loaded_data = True

            If SaveOK Then
                MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
            End If
        Catch myerror As Exception
            ' Errors are sorted by substring with Like and the first match wins: a message
            ' containing both "Column" and "Duplicate" shows the empty-field text.
            If myerror.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf myerror.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf myerror.Message Like "*Packets*" Then
                ' A message containing "Packets" is reported as an oversized image.
                MsgBox("Image size is too large. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(myerror.Message)
            End If
        Finally
            ' The cursor is restored even when the save fails.
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Reloads the client only once loading has finished, so selection changes raised while
    ''' datasets are being rebound do nothing.
    ''' </summary>
    Private Sub DataGridView1_SelectionChanged(sender As Object, e As System.EventArgs)
        If loaded_data = False Then Exit Sub
        RefreshClient()
    End Sub
    ''' <summary>
    ''' Turns stored image bytes into an Image; Nothing in gives Nothing out, and any decoding
    ''' failure is swallowed and also returns Nothing.
    ''' </summary>
    Private Function GetImageFromByteArray(picData As Byte()) As System.Drawing.Image
        If picData Is Nothing Then
            Return Nothing
        End If

        ' When the first two bytes are &H15 and &H1C, the first 78 bytes are skipped before
        ' decoding; any other start decodes from byte 0. A 1000-byte array with that start gives a
        ' stream over bytes 78 to 999, length 922.
        Dim offset As Integer = IIf(picData(0) = &H15 AndAlso picData(1) = &H1C, 78, 0)

        Dim img As System.Drawing.Image = Nothing
        Try
            ' Image.FromStream needs its stream readable for the image's lifetime, so this stream
            ' is left open.
            Dim ms As New System.IO.MemoryStream(picData, CInt(offset), picData.Length - CInt(offset))
            img = System.Drawing.Image.FromStream(ms)
        Catch
        End Try
        Return img
    End Function

    ''' <summary>
    ''' Shows the photo and signature from the first row of the image dataset and zooms each one
    ''' that is present.
    ''' </summary>
    Private Sub LoadPicture()
        Try

            ' Both boxes are cleared first so a client with no stored image does not keep showing
            ' the previous client's picture.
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
        Catch myerror As Exception
            MsgBox(myerror.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Prepares the form for a new client: it rebuilds the three datasets, adds one defaulted
    ''' client row, unlocks the edit panels and sets Add_Mode so Save treats the next save as an
    ''' insert.
    ''' </summary>
    Private Sub ButtonAdd_Click(sender As System.Object, e As System.EventArgs) Handles ButtonAdd.Click
        Try
            If Not (gbAdminStatus Or AddRight) Then Exit Sub

            TabControl1.SelectedTab = TabPageGeneral

            ' loaded_data stays False while the datasets are rebound so the selection and
            ' group-area handlers do not reload mid-setup.
            loaded_data = False

            myDataSetClient.Tables.Clear()
            ' Filling with the id parameter set to DBNull gives the client table its columns,
            ' which NewRow needs below.
            myAdapterClient.SelectCommand.Parameters("@idclient").Value = DBNull.Value
            myAdapterClient.Fill(myDataSetClient, "client")
            myBindingSourceClient.DataSource = myDataSetClient.Tables(0)

            myDataSetBeneficiary.Tables(0).Rows.Clear()
            myAdapterBeneficiary.SelectCommand.Parameters("@idclient").Value = DBNull.Value
            myAdapterBeneficiary.Fill(myDataSetBeneficiary, "client")
            myBindingSourceBeneficiary.DataSource = myDataSetBeneficiary.Tables(0)

            myDataSetClientImage.Tables.Clear()
            ' The image adapter takes 0 rather than DBNull as its placeholder id; LoadPicture then
            ' clears both picture boxes.
            myAdapterClientImage.SelectCommand.Parameters("@idclient").Value = 0
            myAdapterClientImage.Fill(myDataSetClientImage, "clientimage")
            myBindingSourceClientImage.DataSource = myDataSetClientImage.Tables(0)
            LoadPicture()


            ' Flags start False and subscribed_capital as "0.00"; code and name stay DBNull, so
            ' Save's mandatory check rejects the record until the user fills them.
            Dim NewRow As DataRow = myDataSetClient.Tables(0).NewRow()
            NewRow("idproject") = ProjectID
            NewRow("client_code") = DBNull.Value
            NewRow("account_name") = DBNull.Value
            NewRow("date_created") = GetServerDate()
            NewRow("closed") = False
            NewRow("supplier") = False
            NewRow("withvehicle") = False
            NewRow("exclude") = False
            NewRow("damayan_member") = False
            NewRow("idusers") = gsUserID
            NewRow("subscribed_capital") = "0.00"
            NewRow("health_care") = False
            myDataSetClient.Tables(0).Rows.Add(NewRow)
            ' MoveLast points the bound controls at the new row.
            myBindingSourceClient.MoveLast()

            TableLayoutPanelGeneral.Enabled = True
            TableLayoutPanelPersonal.Enabled = True
            TableLayoutPanelAddress.Enabled = True
            TableLayoutPanelBusiness.Enabled = True
            TableLayoutPanelContact.Enabled = True
            TableLayoutPanelBeneficiary.Enabled = True
            TableLayoutPanelSubscription.Enabled = True
            TableLayoutPanelOther.Enabled = True
            TableLayoutPanelPicture.Enabled = True

            TextBoxClientCode.Enabled = True
            TextBoxClientCode.Focus()


            Enable_Save_button(True)
            ButtonDelete.Enabled = False
            ButtonAdd.Enabled = False
            ButtonSearch.Enabled = False
            btnClose.Text = "Cancel"
            TextBoxClientCodeHeader.Text = ""
            TextBoxClientNameHeader.Text = ""


            ' Client_ID 0 is the id new beneficiary rows get until Save replaces it with the real
            ' key.
            Add_Mode = True
            Client_ID = 0
            loaded_data = True

        Catch myerror As Exception
            MsgBox(myerror.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Only admins can delete; the row is removed and the deletion is sent to the database at once,
    ''' without waiting for Save.
    ''' </summary>
    Private Sub ButtonDelete_Click(sender As System.Object, e As System.EventArgs) Handles ButtonDelete.Click
        Try
            If Not gbAdminStatus Then Exit Sub

            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                Dim ActionDone As String = ""
                Dim modifieditem As String = ""
                Dim item_description As String = ""
                Dim client_code As String = ""
                Dim account_name As String = ""

                ActionDone = ""
                modifieditem = ""
                client_code = ""
                account_name = ""

                ' Code and name are captured before RemoveCurrent, because a deleted row's fields
                ' can no longer be read.
                client_code = myDataSetClient.Tables(0).Rows(0).Item("client_code") & ""
                account_name = myDataSetClient.Tables(0).Rows(0).Item("account_name") & ""


                ActionDone = "DELETE"

                myBindingSourceClient.RemoveCurrent()
                myBindingSourceClient.EndEdit()
                myAdapterClient.Update(myDataSetClient.Tables(0))

                item_description = client_code & " - " & account_name

                Call Add_Audit_Trail(ActionDone, "CLIENT", item_description)

                ' The head-account link is removed after the client, using the head_account_info
                ' that RefreshClient loaded.
                Call HeadAccountDelete(head_account_info.idclient, Client_ID)
                TextBoxHeadAccount.Text = ""

                MsgBox("Delete successful.", MsgBoxStyle.Information, Me.Text)
            End If
        Catch myerror As Exception
            MsgBox(myerror.Message)
        End Try
    End Sub

#End Region
#Region "Picture"
    ''' <summary>
    ''' Loads a chosen file into the photo box and marks the photo changed so Save encodes and
    ''' stores it.
    ''' </summary>
    Private Sub ButtonBrowsePicture_Click(sender As System.Object, e As System.EventArgs) Handles ButtonBrowsePicture.Click
        OpenFileDialog1.DefaultExt = "jpg"
        OpenFileDialog1.Filter = "JPG Files|*.jpg|PNG Files|*.png|GIF Files|*.gif|All Files|*.*"
        OpenFileDialog1.Title = "Select Client Image File"
        If OpenFileDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            PictureBoxClient.ImageLocation = OpenFileDialog1.FileName.ToString
            ' The previous image is captured before Load replaces it, so both it and the
            ' file-loaded image can be disposed once the in-memory copy is shown.
            Dim oldImage As System.Drawing.Image = PictureBoxClient.Image
            PictureBoxClient.Load()
            Dim loadedImage As System.Drawing.Image = PictureBoxClient.Image
            ' The file bytes are read into memory, so the file is not kept open.
            PictureBoxClient.Image = System.Drawing.Image.FromStream(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(PictureBoxClient.ImageLocation)))
            If loadedImage IsNot Nothing Then loadedImage.Dispose()
            If oldImage IsNot Nothing Then oldImage.Dispose()
            PictureBoxClient.SizeMode = PictureBoxSizeMode.Zoom
            image_client_changed = True
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the photo browse, for the signature box and image_signature_changed.
    ''' </summary>
    Private Sub ButtonBrowseSignature_Click(sender As System.Object, e As System.EventArgs) Handles ButtonBrowseSignature.Click
        OpenFileDialog1.DefaultExt = "jpg"
        OpenFileDialog1.Filter = "JPG Files|*.jpg|PNG Files|*.png|GIF Files|*.gif|All Files|*.*"
        OpenFileDialog1.Title = "Select Client Image File"
        If OpenFileDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            PictureBoxSignature.ImageLocation = OpenFileDialog1.FileName.ToString
            Dim oldImage As System.Drawing.Image = PictureBoxSignature.Image
            PictureBoxSignature.Load()
            Dim loadedImage As System.Drawing.Image = PictureBoxSignature.Image
            ' The file bytes are read into memory, so the file is not kept open.
            PictureBoxSignature.Image = System.Drawing.Image.FromStream(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(PictureBoxSignature.ImageLocation)))
            If loadedImage IsNot Nothing Then loadedImage.Dispose()
            If oldImage IsNot Nothing Then oldImage.Dispose()
            PictureBoxSignature.SizeMode = PictureBoxSizeMode.Zoom
            image_signature_changed = True
        End If
    End Sub

    ''' <summary>
    ''' Clears the photo directly in the image row instead of setting image_client_changed; Save
    ''' picks this up through HasChanges. With no image row the click does nothing.
    ''' </summary>
    Private Sub ButtonClearPicture_Click(sender As System.Object, e As System.EventArgs) Handles ButtonClearPicture.Click
        If myDataSetClientImage.Tables(0).Rows.Count > 0 Then
            PictureBoxClient.Image = Nothing
            myDataSetClientImage.Tables(0).Rows(0).Item("client_image") = DBNull.Value
        End If
    End Sub

    ''' <summary>
    ''' Same as the photo clear, for the signature column.
    ''' </summary>
    Private Sub ButtonClearSignature_Click(sender As System.Object, e As System.EventArgs) Handles ButtonClearSignature.Click
        If myDataSetClientImage.Tables(0).Rows.Count > 0 Then
            PictureBoxSignature.Image = Nothing
            myDataSetClientImage.Tables(0).Rows(0).Item("signature") = DBNull.Value
        End If
    End Sub
#End Region
#Region "client beneficiary"
    ''' <summary>
    ''' Asks whether to save pending client or image edits and, on Yes, updates both tables
    ''' directly; beneficiary changes are not checked here.
    ''' </summary>
    Private Sub CheckforChanges()
        Try
            If Not gbAdminStatus Then Exit Sub
            ' Validate pushes the focused control's value into its binding before EndEdit and
            ' HasChanges are consulted.
            Me.Validate()
            myBindingSourceClient.EndEdit()
            myBindingSourceClientImage.EndEdit()
            If myDataSetClient.HasChanges Or myDataSetClientImage.HasChanges Then

                If MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, Me.Text) = MsgBoxResult.Yes Then
                    myAdapterClient.Update(myDataSetClient.Tables(0))
                    myAdapterClientImage.Update(myDataSetClientImage.Tables(0))
                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End If
            End If
        Catch myerror As Exception
            MsgBox(ErrorMessage(myerror), MsgBoxStyle.Exclamation)
        End Try

    End Sub



    Private Sub ToolStripButtonAddBeneficiary_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonAddBeneficiary.Click
        AddNewRecord_Beneficiary()
    End Sub

    ''' <summary>
    ''' Adds a beneficiary row tied to the current Client_ID, which is 0 for an unsaved new client
    ''' until Save rewrites it.
    ''' </summary>
    Private Sub AddNewRecord_Beneficiary()
        Try
            If Not (gbAdminStatus Or AddRight) Then Exit Sub

            ' The filter is cleared so the new row is not hidden and MoveLast can reach it.
            myBindingSourceBeneficiary.Filter = ""

            Dim NewRow As DataRow = myDataSetBeneficiary.Tables(0).NewRow()
            NewRow("idclient") = Client_ID
            NewRow("name") = DBNull.Value
            NewRow("relation") = DBNull.Value
            NewRow("date_entered") = GetServerDate()
            NewRow("idusers") = gsUserID
            myDataSetBeneficiary.Tables(0).Rows.Add(NewRow)
            myBindingSourceBeneficiary.MoveLast()
            DataGridViewBeneficiary.Focus()


        Catch myerror As Exception
            MsgBox(myerror.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the current beneficiary and sends it at once; the same Update also sends any other
    ''' pending beneficiary edits in the table.
    ''' </summary>
    Private Sub ToolStripButtonTrandetDelete_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonTrandetDelete.Click
        Try
            If Not gbAdminStatus Then Exit Sub

            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then

                myBindingSourceBeneficiary.RemoveCurrent()
                myBindingSourceBeneficiary.EndEdit()
                myAdapterBeneficiary.Update(myDataSetBeneficiary.Tables(0))
                MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")
            End If
        Catch myerror As Exception
            MsgBox(myerror.Message)
        End Try
    End Sub
#End Region
#Region "Combobox "
    ''' <summary>
    ''' Each lookup button opens its maintenance dialog, refills the matching combo and then reloads
    ''' the client so its bound values line up with the refreshed list.
    ''' </summary>
    Private Sub ButtonType_Click(sender As System.Object, e As System.EventArgs) Handles ButtonType.Click
        fClientType.ShowDialog()
        FillDataClient_Client_Type()
        RefreshClient()
    End Sub

    Private Sub ButtonBranch_Click(sender As System.Object, e As System.EventArgs) Handles ButtonBranch.Click
        fClientBranch.ShowDialog()
        FillDataClient_Client_Branch()

        RefreshClient()
    End Sub

    Private Sub ButtonGroup_Click(sender As System.Object, e As System.EventArgs) Handles ButtonGroup.Click
        fGroupArea.ShowDialog()
        FillDataGroup_Area()
        RefreshClient()
    End Sub

    Private Sub ButtonCluster_Click(sender As System.Object, e As System.EventArgs) Handles ButtonCluster.Click
        ' The selected group area is passed to the dialog and also used to refill the cluster
        ' list.
        fCluster.idgroup_area_pass = ComboBoxGroup_Area.SelectedValue
        fCluster.ShowDialog()
        FillDataCluster(ComboBoxGroup_Area.SelectedValue)
        RefreshClient()
    End Sub

    ''' <summary>
    ''' Refills clusters for the chosen group area only after loading is over and the combo shows
    ''' text; in VB, comparing with Nothing is the same as comparing with an empty string.
    ''' </summary>
    Private Sub ComboBoxGroup_Area_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBoxGroup_Area.SelectedIndexChanged
        If loaded_data = False Then Exit Sub

        Dim dummy As String = Nothing
        If ComboBoxGroup_Area.Text <> dummy Then
            FillDataCluster(ComboBoxGroup_Area.SelectedValue)
        End If
    End Sub

    Private Sub ButtonRank_Click(sender As System.Object, e As System.EventArgs) Handles ButtonRank.Click
        fRank.ShowDialog()
        FillDataRank()
        RefreshClient()
    End Sub
#End Region

    ''' <summary>
    ''' Reloads every part of the current Client_ID: client, beneficiaries, images and the
    ''' head-account line.
    ''' </summary>
    Private Sub RefreshClient()

        Application.DoEvents()
        FillDataClient()
        FillDataBeneficiary()
        Application.DoEvents()

        ' The image dataset is reset with id 0 and rebound before FillDataClientImage runs.
        myDataSetClientImage.Tables.Clear()
        myAdapterClientImage.SelectCommand.Parameters("@idclient").Value = 0
        myAdapterClientImage.Fill(myDataSetClientImage, "clientimage")
        myBindingSourceClientImage.DataSource = myDataSetClientImage.Tables(0)

        FillDataClientImage()
        FillDataBeneficiary()

        'client head account
        TextBoxHeadAccount.Text = ""
        ' head_account_info is kept for the Delete handler; the text is shown only when its
        ' idclient differs from its type's default value.
        head_account_info = GetHeadAccount(Client_ID)
        If head_account_info.idclient <> Nothing Then
            TextBoxHeadAccount.Text = head_account_info.client_code & " " & head_account_info.client_name
        End If

    End Sub

    Private Sub ButtonViewImage_Click(sender As System.Object, e As System.EventArgs) Handles ButtonViewImage.Click

        fImageLargeDisplay.idclient_pass = Client_ID
        fImageLargeDisplay.ShowDialog()
    End Sub


    ''' <summary>
    ''' Loads the client picked in the search dialog. loaded_data is off while the header fields
    ''' change and back on before RefreshClient, and Add_Mode is cleared so the next save is an
    ''' update.
    ''' </summary>
    Private Sub ButtonSearch_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSearch.Click
        If fSelectClient.ShowDialog = Windows.Forms.DialogResult.OK Then
            loaded_data = False
            Client_ID = fSelectClient.Idclient_return
            TextBoxClientCodeHeader.Text = fSelectClient.client_code_return
            TextBoxClientNameHeader.Text = fSelectClient.client_name_return
            If fSelectClient.closed_account_return Then
                LabelClosedAccount.Text = "CLOSED ACCOUNT"
            Else
                LabelClosedAccount.Text = "ACTIVE"
            End If
            loaded_data = True
            RefreshClient()
            Disable_Edit()
            Enable_Save_button(True)

            Add_Mode = False
        End If
    End Sub

    ''' <summary>
    ''' Passes Client_ID to the account setup dialog and reports the outcome from the dialog result
    ''' alone.
    ''' </summary>
    Private Sub ButtonCreateAccount_Click(sender As System.Object, e As System.EventArgs) Handles ButtonCreateAccount.Click
        fAccountSetupClient.client_id_pass = Client_ID
        Dim mydialogresult As System.Windows.Forms.DialogResult
        mydialogresult = fAccountSetupClient.ShowDialog()
        If mydialogresult = Windows.Forms.DialogResult.OK Then
            MsgBox("Accounts created.", MsgBoxStyle.Information, Me.Text)
        Else
            MsgBox("Accounts not created", MsgBoxStyle.Information, Me.Text)
        End If
    End Sub

End Class
