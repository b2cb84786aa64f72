' Loads lookup lists into combo boxes (clusters for a group area, and ranks), turns stored image
' bytes into pictures, and saves the client, its beneficiaries and its client image/signature row
' through data adapters. It also passes the current client's data to the lookup, passbook and
' statement dialogs. RefreshClient is the hub: a client search sets Client_ID and then
' RefreshClient reloads the dependent datasets, running the privacy check before the accounts are
' filled. The shared flag loaded_data makes the selection and combo handlers exit early while a
' client is being switched. SaveDataTable must run before a beneficiary is added, because a new
' client only gets its Client_ID after its row is written.
Imports System.IO
Imports MySql.Data.MySqlClient

Partial Public Class frmClientVerification3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Grid column looked up by the name "maturity" in DataGridViewLoans_CellFormatting to colour
    ''' overdue loans.
    ''' </summary>
    Friend WithEvents maturity As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idclient As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Key of the client shown on the form. It is set by a search or by GetLastID after an insert,
    ''' and reset to 0 by the privacy check. New image rows, new beneficiaries, the image viewer and
    ''' the statement all read it.
    ''' </summary>
    Dim Client_ID As Integer

    ''' <summary>
    ''' Rebinds ComboBoxCluster to the clusters of one group area; called when the area selection
    ''' changes and after the cluster dialog closes.
    ''' </summary>
    Private Sub FillDataCluster(ByVal idgroup_area As String)
        Dim MyTableCluster As New DataTable  'DataTable object
        Dim myAdapterCluster As New MySqlDataAdapter
        'data adapter to connect to database and query data
        Dim myCommandCluster As New MySqlCommand  'SQL command


        Try
            myCommandCluster.Connection = myConn
            myCommandCluster.CommandText = "SELECT idcluster, cluster " & _
                                          "FROM cluster " & _
                                          "WHERE idgroup_area=@idgroup_area"
            ' The area is passed as a parameter, not joined into the SQL text, so the value
            ' reaches the server as data.
            myCommandCluster.Parameters.AddWithValue("@idgroup_area", idgroup_area)

            MyTableCluster.Clear() 'Clear DataTable

            myAdapterCluster.SelectCommand = myCommandCluster
            ' Tables are cleared before Fill so Tables(0) is always this query's result. If the
            ' area has no clusters, the combo is bound to the empty table.
            myDataSetCluster.Tables.Clear()
            myAdapterCluster.Fill(myDataSetCluster, "cluster")
            ' Both branches bind the combo, so an area without clusters empties the list; display
            ' and value members are only set when there are rows.
            If myDataSetCluster.Tables(0).Rows.Count > 0 Then
                ComboBoxCluster.DataSource = myDataSetCluster.Tables(0)
                ComboBoxCluster.DisplayMember = "cluster"
                ComboBoxCluster.ValueMember = "idcluster"
            Else
                ComboBoxCluster.DataSource = myDataSetCluster.Tables(0)
            End If
        Catch ex As Exception
            MsgBox(ex.Message) 'Run time error
        Finally
            MyTableCluster.Dispose()
            myAdapterCluster.Dispose()
            myCommandCluster.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Rebinds ComboBoxRank to the whole rank table; called again after the rank dialog closes so
    ''' new ranks appear.
    ''' </summary>
    Private Sub FillDataRank()
        Dim MyTableRank As New DataTable
        Dim myAdapterRank As New MySqlDataAdapter
        Dim myCommandRank As New MySqlCommand

        Try
            myCommandRank.Connection = myConn
            myCommandRank.CommandText = "SELECT idrank, rank " & _
                                          "FROM rank"

            MyTableRank.Clear() 'Clear DataTable

            myAdapterRank.SelectCommand = myCommandRank
            myDataSetRank.Tables.Clear()
            myAdapterRank.Fill(myDataSetRank, "rank")
            ' When the rank table has no rows the combo's data source is not reassigned.
            If myDataSetRank.Tables(0).Rows.Count > 0 Then
                ComboBoxRank.DataSource = myDataSetRank.Tables(0)
                ComboBoxRank.DisplayMember = "rank"
                ComboBoxRank.ValueMember = "idrank"
            End If
        Catch ex As Exception
            MsgBox(ex.Message) 'Run time error
        Finally
            MyTableRank.Dispose()
            myAdapterRank.Dispose()
            myCommandRank.Dispose()
        End Try
    End Sub


    Private Sub DataGridView1_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Ignored while loaded_data is False, so no client reload runs before a client has been
        ' chosen.
        If loaded_data = False Then Exit Sub

        RefreshClient()
    End Sub

    ''' <summary>
    ''' Returns Nothing for a Nothing array or for bytes that Image.FromStream cannot read, so
    ''' callers get an empty picture instead of an exception.
    ''' </summary>
    Private Function GetImageFromByteArray(ByVal picData() As Byte) As Image

        Dim idx As Integer

        If picData Is Nothing Then
            Return Nothing
        Else
            'Workaround for extra 78-byte scan header at start of data
            If picData(0) = &H15 AndAlso picData(1) = &H1C Then idx = 1 Else idx = 0
            ' idx is 1 only when the first two bytes match the marker, and IIf then gives 78. For
            ' a 1000-byte array with the marker, the stream reads 922 bytes starting at offset 78;
            ' otherwise it reads all 1000 from offset 0.
            Dim dataIndex As Integer = IIf(idx, 78, 0)

            Dim newImage As Image = Nothing
            Dim ms As MemoryStream

            Try

                ms = New MemoryStream(picData, dataIndex, picData.Length - dataIndex)
                newImage = Image.FromStream(ms)

            Catch
                ' Invalid image file

            End Try

            Return newImage

        End If 'image stored

    End Function

    ''' <summary>
    ''' Shows the client image and signature from row 0 of the client image table; either box stays
    ''' empty when its column is DBNull or there is no row.
    ''' </summary>
    Private Sub LoadPicture()
        Try

            'Load images if there is any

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

        Catch ex As Exception 'Error Found. Show the description
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the form's pending edits to the database in a fixed order: client first, then
    ''' beneficiaries, then the client image row. Returns True only when every step finishes; on
    ''' failure it shows a message and returns False.
    ''' </summary>
    Private Function SaveDataTable() As Boolean
        SaveDataTable = False
        Try
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            ' Validate and EndEdit commit values still being typed in bound controls, so
            ' HasChanges sees them.
            Me.Validate()

            '-- save client
            myBindingSourceClient.EndEdit()
            myBindingSourceBeneficiary.EndEdit()

            ' Update DB only if record new or modified
            If myDataSetClient.HasChanges() Then
                myAdapterClient.Update(myDataSetClient.Tables(0))

                '-- new client must get the idclient, update idclient here too
                If Add_Mode = True Then
                    ' A newly inserted client has no key in the row until it is read back here.
                    ' The image rows and beneficiaries created afterwards depend on Client_ID
                    ' holding it.
                    Client_ID = GetLastID()
                    myDataSetClient.Tables(0).Rows(0).Item("idclient") = Client_ID
                    '-- messages must be placed in the calling module as the calling module deals with multiple objects to save
                    ' and they can sometimes be interconnected
                End If

            End If

            '-- save beneficiaries
            If myDataSetBeneficiary.HasChanges() Then
                myAdapterBeneficiary.Update(myDataSetBeneficiary.Tables(0))
            End If

            '-- save client image into a memory stream

            '-- need to save client image OR signature first. If did not exist yet will automatically create a clientimage record
            If PictureBoxClient.Image Is Nothing Then
                If myDataSetClientImage.Tables(0).Rows.Count > 0 Then
                    myDataSetClientImage.Tables(0).Rows(0).Item("client_image") = DBNull.Value
                End If
            Else
                Dim img As Image
                Dim ms As MemoryStream
                Dim _imageBytes() As Byte

                img = PictureBoxClient.Image
                ms = New MemoryStream

                '-- convert image to Byte array, for BLOB storing in the DB
                img.Save(ms, img.RawFormat)
                _imageBytes = ms.ToArray
                ms.Close()

                '-- if exists client image row, replace the contents of client_image
                '-- else create a new row and insert the clientimage
                If myDataSetClientImage.Tables(0).Rows.Count > 0 Then
                    myDataSetClientImage.Tables(0).Rows(0).Item("client_image") = _imageBytes
                Else
                    'create a new record     !!!Insert!!! as a new NEWROW does just that
                    Dim rowClientImage As DataRow
                    rowClientImage = myDataSetClientImage.Tables(0).NewRow
                    rowClientImage("idclient") = Client_ID
                    rowClientImage("client_image") = _imageBytes

                    myDataSetClientImage.Tables(0).Rows.Add(rowClientImage)
                End If

            End If

            ' When no image row existed and a client image was just added above, Rows.Count is now
            ' 1, so the signature goes into that same new row instead of a second one.
            If PictureBoxSignature.Image Is Nothing Then
                If myDataSetClientImage.Tables(0).Rows.Count > 0 Then
                    myDataSetClientImage.Tables(0).Rows(0).Item("signature") = DBNull.Value
                End If
            Else
                Dim img As Image
                Dim ms As MemoryStream
                Dim _signatureBytes() As Byte

                img = PictureBoxSignature.Image
                ms = New MemoryStream

                '-- convert image to Byte array, for BLOB storing in the DB
                img.Save(ms, img.RawFormat)
                _signatureBytes = ms.ToArray
                ms.Close()

                '-- if exists client image row, replace the contents of client_image
                '-- else create a new row and insert the clientimage
                If myDataSetClientImage.Tables(0).Rows.Count > 0 Then
                    myDataSetClientImage.Tables(0).Rows(0).Item("signature") = _signatureBytes
                Else
                    'create a new record     !!!Insert!!! as a new NEWROW does just that
                    Dim rowClientImage As DataRow
                    rowClientImage = myDataSetClientImage.Tables(0).NewRow
                    rowClientImage("idclient") = Client_ID
                    rowClientImage("signature") = _signatureBytes

                    myDataSetClientImage.Tables(0).Rows.Add(rowClientImage)
                End If
            End If

            'save clientimage
            myBindingSourceClientImage.EndEdit()
            ' A single Update sends the insert or change for the one image row after both columns
            ' have been set.
            myAdapterClientImage.Update(myDataSetClientImage.Tables(0))
            SaveDataTable = True

        Catch ex As Exception
            ' Errors are sorted by matching words in the message text: a message containing
            ' "Column" becomes the empty-column warning, "Duplicate" the duplicate warning, and
            ' "Packets" the image-size warning.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Text)
            ElseIf ex.Message Like "*Packets*" Then
                MsgBox("Image size is too large. Try again.", MsgBoxStyle.Exclamation, Text)
            Else
                MsgBox(ex.Message)  'Run time error
            End If
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Function

    Private Sub ToolStripButtonAddBeneficiary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AddNewRecord_Beneficiary()
    End Sub

    ''' <summary>
    ''' Adds a blank beneficiary row for the current client and moves the grid to it; the row is
    ''' stored by a later save.
    ''' </summary>
    Private Sub AddNewRecord_Beneficiary()

        Dim rowBeneficiary As DataRow

        Try
            ' Exits only when the user is neither admin nor holds AddRight; either one is enough
            ' to continue.
            If gbAdminStatus = False And AddRight = False Then
                Exit Sub
            End If

            '-- save client record
            If SaveDataTable() = False Then Exit Sub

            ' Clearing the filter keeps the new row visible, so MoveLast lands on it.
            myBindingSourceBeneficiary.Filter = ""

            rowBeneficiary = myDataSetBeneficiary.Tables(0).NewRow()
            rowBeneficiary.Item("idclient") = Client_ID
            rowBeneficiary.Item("name") = DBNull.Value
            rowBeneficiary.Item("relation") = DBNull.Value
            rowBeneficiary.Item("date_entered") = GetServerDate()
            rowBeneficiary.Item("idusers") = gsUserID
            myDataSetBeneficiary.Tables(0).Rows.Add(rowBeneficiary)

            myBindingSourceBeneficiary.MoveLast() '- move to newly added row

            DataGridViewBeneficiary.Focus()

        Catch ex As Exception
            MsgBox(ex.Message) '- Run time error
        End Try
    End Sub

    ''' <summary>
    ''' Only admins can delete. After confirmation the current beneficiary row is removed and the
    ''' deletion is sent to the database straight away.
    ''' </summary>
    Private Sub ToolStripButtonTrandetDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try
            If gbAdminStatus = False Then Exit Sub

            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.Exclamation + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo, Text) = MsgBoxResult.Yes Then

                myBindingSourceBeneficiary.RemoveCurrent()  'myBindingSource is connected to the DATASET and NOT DB-MESSENGER

                '-- removecurrent removes the row from the datatable object in the dataset only, so need to transfer to the database (using myadapter)

                ' NOTE1: For SaveCommand, Adapter uses Stored Procedure in the Database which includes Parameters, and DataTypes which including the SourceColumn Mappings which binds the parameter to a column.
                ',(cntd) so the dataset.datatable in the Fill method must thus have ALL the columns required for the SaveCommand, otherwise should not work

                myBindingSourceBeneficiary.EndEdit()
                ' RemoveCurrent only marks the row deleted in the DataTable; this Update sends the
                ' delete.
                myAdapterBeneficiary.Update(myDataSetBeneficiary.Tables(0))


                MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")

            End If

        Catch ex As Exception
            MsgBox(ex.Message) 'Run time error
        End Try
    End Sub

    ''' <summary>
    ''' Each lookup button opens its maintenance dialog and then reloads the matching combo, so
    ''' entries added in the dialog can be picked at once.
    ''' </summary>
    Private Sub ButtonType_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonType.Click
        fClientType.ShowDialog()
        FillDataClient_Client_Type()

    End Sub
    Private Sub ButtonBranch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonBranch.Click
        fClientBranch.ShowDialog()
        FillDataClient_Client_Branch()
    End Sub

    Private Sub ButtonGroup_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonGroup.Click
        fGroupArea.ShowDialog()
        FillDataGroup_Area()

    End Sub

    Private Sub ButtonCluster_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonCluster.Click
        ' The dialog receives the selected group area, and the reload uses the same area, so the
        ' cluster list stays tied to the area shown.
        fCluster.idgroup_area_pass = ComboBoxGroup_Area.SelectedValue
        fCluster.ShowDialog()
        FillDataCluster(ComboBoxGroup_Area.SelectedValue)
    End Sub

    Private Sub ComboBoxGroup_Area_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxGroup_Area.SelectedIndexChanged
        ' Skipped while a client is loading so that filling the area combo does not reload
        ' clusters before the client is in place.
        If loaded_data = False Then Exit Sub
        FillDataCluster(ComboBoxGroup_Area.SelectedValue)
    End Sub

    Private Sub ButtonRank_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonRank.Click
        fRank.ShowDialog()
        FillDataRank()
    End Sub
    ''' <summary>
    ''' Reloads the dependent data for Client_ID. Totals and the client come first, then images,
    ''' beneficiaries, debit accounts, loans and loan history, and the accounts last.
    ''' </summary>
    Private Sub RefreshClient()
        Application.DoEvents()

        '--Record Selection/Index changed event, as Client_ID changes
        RefreshTotals()

        FillDataClient()

        Application.DoEvents()

        '-- MUST REFRESH IMAGE HERE!!!
        'Refresh Image data (images need to be populated separately as adding them to the main query gives errors)
        myDataSetClientImage.Tables.Clear()
        ' The image table is cleared and refilled with @idclient set to 0, and the binding source
        ' is pointed at the new Tables(0) before FillDataClientImage loads the pictures.
        myAdapterClientImage.SelectCommand.Parameters("@idclient").Value = 0
        myAdapterClientImage.Fill(myDataSetClientImage, "clientimage")
        myBindingSourceClientImage.DataSource = myDataSetClientImage.Tables(0)

        PictureBoxClient.Image = Nothing
        PictureBoxSignature.Image = Nothing
        '...To fill pics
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

        ' --- PRIVACY RIGHTS
        If gbAdminStatus = False And privacy_Right = False Then
            If privacy_account_check = True Then

                Dim ids As Integer
                ' The original key is kept in ids, so a reset by the first check does not change
                ' the key the second and third checks use.
                ids = Client_ID

                If PrivacyCheckClientTransaction(privacy_account_1, ids, privacy_account_amount) = True Then
                    ' Setting Client_ID to 0 here affects the two account fills below, which run
                    ' with the reset key when any check returns True.
                    Client_ID = 0
                End If
                If PrivacyCheckClientTransaction(privacy_account_2, ids, privacy_account_amount2) = True Then
                    Client_ID = 0
                End If
                If PrivacyCheckClientTransaction(privacy_account_3, ids, privacy_account_amount3) = True Then
                    Client_ID = 0
                End If
            End If
        End If
        '--- END PRIVACY RIGHTS

        FillDataAccounts()
        FillDataAccountsDetails()

    End Sub

    Private Sub ButtonViewImage_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonViewImage.Click
        fImageLargeDisplay.idclient_pass = Client_ID
        fImageLargeDisplay.ShowDialog()
    End Sub

    ''' <summary>
    ''' Only an OK result switches client. Handlers guarded by loaded_data do nothing while the new
    ''' key and header text are set.
    ''' </summary>
    Private Sub ButtonSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonSearch.Click
        If fSelectClient.ShowDialog = DialogResult.OK Then
            Application.DoEvents()

            '-- open record
            loaded_data = False

            Client_ID = fSelectClient.Idclient_return
            TextBoxClientCodeHead.Text = fSelectClient.client_code_return
            TextBoxClientNameHead.Text = fSelectClient.client_name_return

            ' The flag is turned back on before the reload, so grid selection changes during
            ' RefreshClient do fill their details.
            loaded_data = True

            RefreshClient()
        End If

    End Sub

    Private Sub DataGridViewAccounts_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DataGridViewAccounts.SelectionChanged

        If loaded_data = False Then Exit Sub

        FillDataAccountsDetails()

    End Sub

    Private Sub ButtonPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonPrint.Click
        Dim idaccount_register As String = ""

        Dim idtrandet As String = ""

        ' Nothing is printed without an account row. idtrandet stays "" when no detail row is
        ' selected.
        If DataGridViewAccounts.Rows.Count > 0 Then

            idaccount_register = DataGridViewAccounts.CurrentRow.Cells("idaccount_register").Value

            If DataGridViewAccountsDetails.CurrentRow IsNot Nothing Then
                idtrandet = DataGridViewAccountsDetails.CurrentRow.Cells("idtrandet").Value
            End If

            fPassbookAccounts.idaccount_register_pass = idaccount_register
            fPassbookAccounts.line_number_pass = TextBoxLineNumber.Text
            fPassbookAccounts.idtrandet_pass = idtrandet
            fPassbookAccounts.ShowDialog()
        End If




    End Sub

    ''' <summary>
    ''' Allows digits, key code 8 and key code 46 (the "." searched for below). A key that is
    ''' refused is replaced by Chr(0).
    ''' </summary>
    Private Sub TextBoxLineNumber_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TextBoxLineNumber.KeyPress
        If Char.IsNumber(e.KeyChar) = False And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then
            e.KeyChar = Chr(0)
        End If

        ' A second "." is refused when the text already contains one, so "12.5" can be typed but
        ' "12.5." cannot.
        If Asc(e.KeyChar) = 46 And InStr(TextBoxLineNumber.Text, ".", CompareMethod.Text) <> 0 Then
            e.KeyChar = Chr(0)
        End If
    End Sub

    Private Sub ButtonPrintingSetup_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub TextBoxLineNumber_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxLineNumber.Validating
        ' Val gives 0 for empty or non-numeric text, for example "" or "abc", so focus stays in
        ' the box until a non-zero line number is entered.
        If Val(TextBoxLineNumber.Text) = 0 Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Gathers the header, combo and address values for the passbook name print. Address and phone
    ''' fields read as DBNull in row 0 of the client table are passed as "".
    ''' </summary>
    Private Sub ButtonPrintName_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonPrintName.Click

        ' No print runs when no client is selected or the privacy check has reset the key to 0.
        If Client_ID = 0 Then Exit Sub

        Dim branch_name As String
        Dim group_name As String
        Dim cluster_name As String
        Dim address1 As String
        Dim address2 As String
        Dim address3 As String
        Dim telephone As String
        Dim mobilephone As String

        branch_name = ""
        If IsDBNull(ComboBoxBranch.Text) = False Then
            branch_name = ComboBoxBranch.Text
        End If
        group_name = ""
        If IsDBNull(ComboBoxGroup_Area.Text) = False Then
            group_name = ComboBoxGroup_Area.Text
        End If
        cluster_name = ""
        If IsDBNull(ComboBoxCluster.Text) = False Then
            cluster_name = ComboBoxCluster.Text
        End If
        address1 = ""
        If IsDBNull(myDataSetClient.Tables(0).Rows(0).Item("street")) = False Then
            address1 = myDataSetClient.Tables(0).Rows(0).Item("street")
        End If
        address2 = ""
        If IsDBNull(myDataSetClient.Tables(0).Rows(0).Item("town")) = False Then
            address2 = myDataSetClient.Tables(0).Rows(0).Item("town")
        End If
        address3 = ""
        If IsDBNull(myDataSetClient.Tables(0).Rows(0).Item("city")) = False Then
            address3 = myDataSetClient.Tables(0).Rows(0).Item("city")
        End If
        telephone = ""
        If IsDBNull(myDataSetClient.Tables(0).Rows(0).Item("telephonehome")) = False Then
            telephone = myDataSetClient.Tables(0).Rows(0).Item("telephonehome")
        End If
        mobilephone = ""
        If IsDBNull(myDataSetClient.Tables(0).Rows(0).Item("mobilephone")) = False Then
            mobilephone = myDataSetClient.Tables(0).Rows(0).Item("mobilephone")
        End If


        fPrintingPassbookName.client_code_pass = TextBoxClientCode.Text
        fPrintingPassbookName.account_name_pass = TextBoxAccountName.Text
        fPrintingPassbookName.branch_name_pass = branch_name
        fPrintingPassbookName.group_name_pass = group_name
        fPrintingPassbookName.cluster_name_pass = cluster_name
        fPrintingPassbookName.address1_pass = address1
        fPrintingPassbookName.address2_pass = address2
        fPrintingPassbookName.address3_pass = address3
        fPrintingPassbookName.telephone_pass = telephone
        fPrintingPassbookName.mobilephone_pass = mobilephone
        fPrintingPassbookName.ShowDialog()

    End Sub

    Private Sub DataGridViewLoans_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles DataGridViewLoans.CellFormatting
        Dim col_name As String
        col_name = DataGridViewLoans.Columns(e.ColumnIndex).Name

        If col_name = "maturity" Then
            ' The maturity cell decides the colour of its whole row: a date before the server date
            ' turns the row crimson, and any other date leaves it black.
            If e.Value < GetServerDate() Then
                DataGridViewLoans.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Crimson
            Else
                DataGridViewLoans.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Black
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same key filter as TextBoxLineNumber_KeyPress: digits, code 8 and at most one ".".
    ''' </summary>
    Private Sub TextBoxLineNumberLoans_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TextBoxLineNumberLoans.KeyPress
        If Char.IsNumber(e.KeyChar) = False And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then
            e.KeyChar = Chr(0)
        End If

        If Asc(e.KeyChar) = 46 And InStr(TextBoxLineNumberLoans.Text, ".", CompareMethod.Text) <> 0 Then
            e.KeyChar = Chr(0)
        End If
    End Sub

    Private Sub ButtonStatement_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonStatement.Click
        fReportClientStatement3.idclient_pass = Client_ID
        ' Code and name come from the last search dialog result, not from the header text boxes.
        fReportClientStatement3.client_code_pass = fSelectClient.client_code_return
        fReportClientStatement3.account_name_pass = fSelectClient.client_name_return
        fReportClientStatement3.ShowDialog()
    End Sub
    ''' <summary>
    ''' Changing the selected loan history row reloads its two detail grids and the second interest
    ''' view.
    ''' </summary>
    Private Sub DataGridViewLoanHistory_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DataGridViewLoanHistory.SelectionChanged

        If loaded_data = False Then Exit Sub

        FillDataLoanHistoryDetails()
        FillDataLoanHistoryDetails2()
        ViewInterest2()

    End Sub

    Private Sub TabControl1_TabIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TabControl1.TabIndexChanged
        ' After this, the handlers guarded by loaded_data stay inactive until the next client
        ' search sets it back to True.
        loaded_data = False
    End Sub
End Class
