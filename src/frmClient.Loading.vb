' Loads one client's record, image and beneficiaries into a data-bound Windows form, along with
' the lookup lists behind its combo boxes. Each data area pairs a MySQL adapter, a DataSet and a
' BindingSource: the adapter's select command gets the current project or client id, the DataSet
' is refilled, and the BindingSource is pointed at the new table so bound controls follow it. The
' constructor only lays out the beneficiary grid columns, and Load reads the add permission. Shown
' then works in a fixed order: adapters, data and lookup lists, control bindings, and last the
' cluster list for the selected area. The form opens with its editing panels and save button
' disabled.
Partial Public Class frmClient
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The client-select list's adapter, data and binding source. The adapter created here is
    ''' replaced in the Shown handler before any fill uses it, as are the other three adapters
    ''' below.
    ''' </summary>
    Private myAdapterClientSelect As New MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetClientSelect As New DataSet
    Private myBindingSourceClientSelect As New BindingSource

    ''' <summary>
    ''' Holds the single client record that the form's text boxes, check boxes, pickers and combo
    ''' boxes bind to through myBindingSourceClient.
    ''' </summary>
    Private myAdapterClient As New MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetClient As New DataSet
    Private myBindingSourceClient As New BindingSource

    ''' <summary>
    ''' Holds the client's image rows. Each refill is followed by LoadPicture, once the binding
    ''' source points at the new table.
    ''' </summary>
    Private myAdapterClientImage As New MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetClientImage As New DataSet
    Private myBindingSourceClientImage As New BindingSource

    ''' <summary>
    ''' Holds the beneficiary rows shown in DataGridViewBeneficiary and moved through by
    ''' BindingNavigatorBeneficiary.
    ''' </summary>
    Private myAdapterBeneficiary As New MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSetBeneficiary As New DataSet
    Private myBindingSourceBeneficiary As New BindingSource

    ''' <summary>
    ''' Lookup lists used as combo box data sources. Each fill clears its DataSet's tables before
    ''' loading, so a refill replaces the old list instead of adding a second table.
    ''' </summary>
    Private myDataSetClient_Category As New DataSet
    Private myDataSetClient_Type As New DataSet
    Private myDataSetGroup_Area As New DataSet
    Private myDataSetCluster As New DataSet
    Private myDataSetRank As New DataSet
    Private myDataSetGender As New DataSet
    Private myDataSetCivilStatus As New DataSet
    Private myDataSetClientBranch As New DataSet
    Private myDataSetCollector As New DataSet

    ''' <summary>
    ''' Becomes True only after every control binding in the Shown handler has been added; an
    ''' exception before that point leaves it False.
    ''' </summary>
    Private loaded_data As Boolean = False
    ''' <summary>
    ''' When True, FillDataBeneficiary keeps the beneficiary rows already in the table before
    ''' loading more.
    ''' </summary>
    Private Add_Mode As Boolean = False
    ''' <summary>
    ''' Set in the Load handler from GetAddRight for the current user and the "FILE-CLIENT" key.
    ''' </summary>
    Dim AddRight As Boolean = False

    ''' <summary>
    ''' One instance of each helper form is created with this form and kept in these fields.
    ''' </summary>
    Private fAccountSetupClient As New frmAccountSetupClient
    Private fClientCategory As New frmClientCategory
    Private fClientType As New frmClientType
    Private fClientBranch As New frmClientBranch
    Private fGroupArea As New frmGroupArea
    Private fCluster As New frmCluster
    Private fRank As New frmRank
    Private fSelectCollector As New frmSelectCollector
    Private fImageLargeDisplay As New frmImageLargeDisplay
    Private fSelectClient As New frmSelectClient
    Private fSelectClientLastNumber As New frmSelectClientLastNumber

    Dim decimal_point As Boolean = False
    Dim image_client_changed As Boolean = False
    Dim image_signature_changed As Boolean = False

    Dim audit_activity As String = "", audit_str As String = "", audit_doc_date As String = "", audit_reference As String = ""

    ''' <summary>
    ''' Builds the beneficiary grid columns by hand. They attach to data by DataPropertyName once
    ''' FillDataBeneficiary sets the grid's DataSource.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        Set_DataGridview_Properties5(DataGridViewBeneficiary)

        With DataGridViewBeneficiary

            Dim ColumnIdbeneficiary As New DataGridViewTextBoxColumn
            With ColumnIdbeneficiary
                .DataPropertyName = "idbeneficiary"
                .HeaderText = "idbeneficiary"
                .Name = "idbeneficiary"
                .SortMode = DataGridViewColumnSortMode.NotSortable
                ' The hidden id columns still carry each row's keys, so code can read them from a
                ' grid row without showing them.
                .Visible = False
            End With

            Dim ColumnIdclient As New DataGridViewTextBoxColumn
            With ColumnIdclient
                .DataPropertyName = "idclient"
                .HeaderText = "idclient"
                .Name = "idclient"
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .Visible = False
            End With

            Dim ColumnName As New DataGridViewTextBoxColumn
            With ColumnName
                .DataPropertyName = "name"
                .HeaderText = "Name"
                .Name = "name"
                .Width = 100
                ' MaxInputLength caps what can be typed into a cell at 25 characters; it does not
                ' limit values loaded from the table.
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                ' Name and Relation both use Fill, so they share whatever width the fixed-width
                ' columns leave.
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            End With

            Dim ColumnRelation As New DataGridViewTextBoxColumn
            With ColumnRelation
                .DataPropertyName = "relation"
                .HeaderText = "Relation"
                .Name = "relation"
                .Width = 100
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            End With

            Dim ColumnDateEntered As New DataGridViewTextBoxColumn
            With ColumnDateEntered
                .DataPropertyName = "date_entered"
                .HeaderText = "Date Entered"
                .Name = "date_entered"
                .Width = 100
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                ' Format "d" shows the value as a short date, and ReadOnly keeps the column from
                ' being edited in the grid.
                .DefaultCellStyle.Format = "d"
                .ReadOnly = True
            End With

            Dim ColumnEncodedBy As New DataGridViewTextBoxColumn
            With ColumnEncodedBy
                .DataPropertyName = "user_name"
                .HeaderText = "Created by"
                .Name = "user_name"
                .Width = 100
                .MaxInputLength = 25
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
            End With

            Dim ColumnIdUsers As New DataGridViewTextBoxColumn
            With ColumnIdUsers
                .DataPropertyName = "idusers"
                .HeaderText = "idusers"
                .Name = "idusers"
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .Visible = False
            End With

            ' The order of these Add calls sets the on-screen order: Name, Relation, Date Entered,
            ' then Created by. The hidden id columns are added among and after them.
            .Columns.Add(ColumnName)
            .Columns.Add(ColumnRelation)
            .Columns.Add(ColumnDateEntered)
            .Columns.Add(ColumnIdUsers)
            .Columns.Add(ColumnEncodedBy)
            .Columns.Add(ColumnIdbeneficiary)
            .Columns.Add(ColumnIdclient)

        End With

    End Sub

    Private Sub frmClient_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    ''' <summary>
    ''' The form sees these keys while a child control has focus only if its KeyPreview is set.
    ''' Modifiers must equal Control exactly, so Ctrl+Shift+S does not save.
    ''' </summary>
    Private Sub BasicForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Divide Then
            ' Keys.Divide is the numeric keypad's slash. PerformClick goes through the button, so
            ' a disabled button ignores the shortcut as it would a mouse click.
            ButtonSearch.PerformClick()
        End If

        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            ButtonSave.PerformClick()
        End If

        If e.KeyCode = Keys.N AndAlso e.Modifiers = Keys.Control Then
            ButtonAdd.PerformClick()
        End If

    End Sub

    Private Sub frmClient_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Read once when the form loads. It is kept in AddRight rather than re-read on each use.
        AddRight = GetAddRight(gsUserID, "FILE-CLIENT")

        V4_Alert_Net("CLIENT FILE")

    End Sub

    ''' <summary>
    ''' All data loading happens here rather than in the constructor or Load, so the form is already
    ''' showing while the queries run.
    ''' </summary>
    Private Sub BasicForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try
            ' Lets pending paint messages run so the form is drawn before the queries below block
            ' the UI thread.
            Application.DoEvents()

            ' The adapters must be created first, because each fill sets named parameters on its
            ' adapter's SelectCommand and the indexer fails if the parameter is missing.
            myAdapterClientSelect = CreateAdapterCommands_ClientSelect()

            myAdapterClient = CreateAdapterCommands_Client()
            myAdapterClientImage = CreateAdapterCommands_ClientImage()
            myAdapterBeneficiary = CreateAdapterCommands_Beneficiary()

            FillDataClientSelect()

            FillDataClient()
            FillDataClientImage()
            FillDataBeneficiary()

            ' The lookup combo boxes get their data sources here, before their SelectedValue
            ' bindings are added below, so each binding has a list to select from.
            FillDataClient_Category()
            FillDataClient_Client_Type()
            FillDataClient_Client_Branch()
            FillDataGroup_Area()
            FillDataRank()

            FillData_Gender()
            FillData_CivilStatus()


            FillDataCollector()

            'load data of first row
            If myDataSetClient.Tables.Count <= 0 Then 'no records

                myDataSetClient.Tables.Clear()
                ' Retries with a null client id so the "client" table exists with its columns,
                ' even with no row, and the bindings below have columns to attach to.
                myAdapterClient.SelectCommand.Parameters("@idclient").Value = DBNull.Value
                myAdapterClient.Fill(myDataSetClient, "client")
                myBindingSourceClient.DataSource = myDataSetClient.Tables(0)

                myDataSetClientImage.Tables.Clear()
                ' The image table gets the same treatment with id 0, so LoadPicture and the image
                ' binding source have a table to work with.
                myAdapterClientImage.SelectCommand.Parameters("@idclient").Value = 0
                myAdapterClientImage.Fill(myDataSetClientImage, "clientimage")
                myBindingSourceClientImage.DataSource = myDataSetClientImage.Tables(0)

                LoadPicture()

            End If

            ' Each binding names a column of the "client" table. A column the query did not return
            ' makes Add throw, which jumps to the Catch and skips everything after it, including
            ' loaded_data and the panel disabling. Adding these bindings a second time would also
            ' throw, so this block relies on running once.
            TextBoxClientCode.DataBindings.Add("Text", myBindingSourceClient, "client_code")
            TextBoxAccountName.DataBindings.Add("Text", myBindingSourceClient, "account_name")

            CheckBoxClosed.DataBindings.Add("checked", myBindingSourceClient, "closed")
            TextBoxLastName.DataBindings.Add("Text", myBindingSourceClient, "lastname")
            TextBoxFirstName.DataBindings.Add("Text", myBindingSourceClient, "firstname")
            TextBoxMidName.DataBindings.Add("Text", myBindingSourceClient, "midname")
            ComboBoxClient_Category.DataBindings.Add("SelectedValue", myBindingSourceClient, "idclient_category")
            ComboBoxClientType.DataBindings.Add("SelectedValue", myBindingSourceClient, "idclient_type")
            ComboBoxBranch.DataBindings.Add("SelectedValue", myBindingSourceClient, "idclient_branch")
            ComboBoxGroup_Area.DataBindings.Add("SelectedValue", myBindingSourceClient, "idgroup_area")
            ComboBoxCluster.DataBindings.Add("SelectedValue", myBindingSourceClient, "idcluster")
            ComboBoxRank.DataBindings.Add("SelectedValue", myBindingSourceClient, "idrank")
            ComboBoxCollector.DataBindings.Add("SelectedValue", myBindingSourceClient, "idcollector")
            DateTimePickerMembership.DataBindings.Add("Text", myBindingSourceClient, "membership")
            TextBoxEmployee_Id.DataBindings.Add("Text", myBindingSourceClient, "employee_id")
            DateTimePickerBirthdate.DataBindings.Add("Text", myBindingSourceClient, "birthdate")
            ComboBoxGender.DataBindings.Add("SelectedValue", myBindingSourceClient, "idgender")
            ComboBoxCivilStatus.DataBindings.Add("SelectedValue", myBindingSourceClient, "idcivil_status")
            TextBoxSpouseName.DataBindings.Add("Text", myBindingSourceClient, "spousename")
            TextBoxEducation.DataBindings.Add("Text", myBindingSourceClient, "education")
            TextBoxOccupation.DataBindings.Add("Text", myBindingSourceClient, "occupation")

            TextBoxStreet.DataBindings.Add("Text", myBindingSourceClient, "street")
            TextBoxTown.DataBindings.Add("Text", myBindingSourceClient, "town")
            TextBoxCity.DataBindings.Add("Text", myBindingSourceClient, "city")
            TextBoxCountry.DataBindings.Add("Text", myBindingSourceClient, "country")
            TextBoxZipcode.DataBindings.Add("Text", myBindingSourceClient, "zipcode")

            TextBoxBusinessName.DataBindings.Add("Text", myBindingSourceClient, "businessname")
            TextBoxBusinessType.DataBindings.Add("Text", myBindingSourceClient, "businesstype")
            TextBoxBusinessStreet.DataBindings.Add("Text", myBindingSourceClient, "businessstreet")
            TextBoxBusinessTown.DataBindings.Add("Text", myBindingSourceClient, "businesstown")
            TextBoxBusinessCity.DataBindings.Add("Text", myBindingSourceClient, "businesscity")
            TextBoxBusinessCountry.DataBindings.Add("Text", myBindingSourceClient, "businesscountry")
            TextBoxBusinessZipcode.DataBindings.Add("Text", myBindingSourceClient, "businesszipcode")
            TextBoxBusinessTelephone.DataBindings.Add("Text", myBindingSourceClient, "businesstelephone")
            TextBoxBusinessFax.DataBindings.Add("Text", myBindingSourceClient, "businessfax")

            TextBoxTelephoneHome.DataBindings.Add("Text", myBindingSourceClient, "telephonehome")
            TextBoxMobilePhone.DataBindings.Add("Text", myBindingSourceClient, "mobilephone")
            TextBoxEmail.DataBindings.Add("Text", myBindingSourceClient, "email")
            TextBoxAtmNumber.DataBindings.Add("Text", myBindingSourceClient, "atm_number")

            DateTimePickerDateCreated.DataBindings.Add("Text", myBindingSourceClient, "date_created")
            DateTimePickerLastUpdate.DataBindings.Add("Text", myBindingSourceClient, "last_update")
            TextBoxCreatedby.DataBindings.Add("Text", myBindingSourceClient, "user_name")

            CheckBoxWithVehicle.DataBindings.Add("checked", myBindingSourceClient, "withvehicle")
            CheckBoxExcluded.DataBindings.Add("checked", myBindingSourceClient, "exclude")
            CheckBoxDamayanMember.DataBindings.Add("checked", myBindingSourceClient, "damayan_member")
            TextBoxSubscribedCapital.DataBindings.Add("Text", myBindingSourceClient, "subscribed_capital")

            TextBoxIncase_name.DataBindings.Add("Text", myBindingSourceClient, "incase_name")
            TextBoxIncase_address.DataBindings.Add("Text", myBindingSourceClient, "incase_address")
            TextBoxIncase_telephone.DataBindings.Add("Text", myBindingSourceClient, "incase_telephone")
            TextBoxIncase_relation.DataBindings.Add("Text", myBindingSourceClient, "incase_relation")

            TextBoxTIN.DataBindings.Add("Text", myBindingSourceClient, "idno_tin")
            TextBoxSSSNumber.DataBindings.Add("Text", myBindingSourceClient, "idno_sss")
            TextBoxPasspordID.DataBindings.Add("Text", myBindingSourceClient, "idno_passport")
            TextBoxIn_good_standing.DataBindings.Add("Text", myBindingSourceClient, "in_good_standing")
            TextBoxVoting_right.DataBindings.Add("Text", myBindingSourceClient, "voting_right")

            TextBoxPassword.DataBindings.Add("Text", myBindingSourceClient, "password")

            DateTimePickerDateClosed.DataBindings.Add("Text", myBindingSourceClient, "date_closed")
            DateTimePickerDateChangeStatus.DataBindings.Add("Text", myBindingSourceClient, "date_change_status")

            CheckBoxHealthCare.DataBindings.Add("checked", myBindingSourceClient, "health_care")
            TextBoxPhilHealth.DataBindings.Add("Text", myBindingSourceClient, "idno_philhealth")
            TextBoxPagIBIG.DataBindings.Add("Text", myBindingSourceClient, "idno_pagibig")
            TextBoxDriversLicense.DataBindings.Add("Text", myBindingSourceClient, "idno_driverslicense")
            TextBoxPNP.DataBindings.Add("Text", myBindingSourceClient, "idno_pnp")
            TextBoxPoliceClearance.DataBindings.Add("Text", myBindingSourceClient, "idno_policeclearance")
            TextBoxPostalID.DataBindings.Add("Text", myBindingSourceClient, "idno_postalid")

            ' Set only after every binding has been added, before RefreshClient and the combo
            ' changes below.
            loaded_data = True

            ' The cluster list depends on the area combo's selection, so it is filled only after
            ' RefreshClient and after the area binding is in place.
            If myDataSetClient.Tables.Count > 0 Then
                RefreshClient()
                FillDataCluster(CStr(ComboBoxGroup_Area.SelectedValue))
            End If

            ' Runs after the record is loaded and bound, so it overrides the category the bound
            ' record shows in the combo.
            ComboBoxClient_Category.SelectedValue = 1

            ' The form opens view-only: all nine panels and the save button start disabled.
            TableLayoutPanelGeneral.Enabled = False
            TableLayoutPanelPersonal.Enabled = False
            TableLayoutPanelAddress.Enabled = False
            TableLayoutPanelBusiness.Enabled = False
            TableLayoutPanelContact.Enabled = False
            TableLayoutPanelBeneficiary.Enabled = False
            TableLayoutPanelSubscription.Enabled = False
            TableLayoutPanelOther.Enabled = False
            TableLayoutPanelPicture.Enabled = False

            Enable_Save_button(False)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#Region "Fill Data"

    ''' <summary>
    ''' Refills the client-select list for the current ProjectID; clearing the tables first keeps
    ''' exactly one table at index 0.
    ''' </summary>
    Private Sub FillDataClientSelect()
        Try

            myDataSetClientSelect.Tables.Clear()
            myAdapterClientSelect.SelectCommand.Parameters("@idproject").Value = ProjectID
            myAdapterClientSelect.Fill(myDataSetClientSelect, "clientselect")
            myBindingSourceClientSelect.DataSource = myDataSetClientSelect.Tables(0)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the record for Client_ID. The binding source is re-pointed at the new table, so
    ''' every bound control shows the new row without being rebound.
    ''' </summary>
    Private Sub FillDataClient()
        Try
            myDataSetClient.Tables.Clear()
            myAdapterClient.SelectCommand.Parameters("@idclient").Value = Client_ID
            myAdapterClient.Fill(myDataSetClient, "client")
            myBindingSourceClient.DataSource = myDataSetClient.Tables(0)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FillDataBeneficiary()
        Try
            ' Outside add mode the existing table is kept but emptied, so the grid columns and
            ' binding stay attached. In add mode the current rows stay, and the fill adds the rows
            ' for Client_ID to them.
            If Add_Mode = False Then
                If myDataSetBeneficiary.Tables.Count > 0 Then myDataSetBeneficiary.Tables(0).Rows.Clear()
            End If

            myAdapterBeneficiary.SelectCommand.Parameters("@idclient").Value = Client_ID
            myAdapterBeneficiary.Fill(myDataSetBeneficiary, "beneficiary")
            ' Re-assigning the same table on each call is harmless and also covers the first call,
            ' when the table has just been created.
            myBindingSourceBeneficiary.DataSource = myDataSetBeneficiary.Tables(0)
            DataGridViewBeneficiary.DataSource = myBindingSourceBeneficiary
            BindingNavigatorBeneficiary.BindingSource = myBindingSourceBeneficiary

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The image rows for Client_ID replace the previous ones, and LoadPicture runs only after the
    ''' binding source points at the new table.
    ''' </summary>
    Private Sub FillDataClientImage()
        Try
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
    ''' Loads every category, with no project filter. Tables are cleared first, so the fill without
    ''' a table name produces the single table at index 0.
    ''' </summary>
    Private Sub FillDataClient_Category()
        Dim myDataTable As New DataTable
        Dim Adapter As New MySql.Data.MySqlClient.MySqlDataAdapter
        Dim SelectCommand As New MySql.Data.MySqlClient.MySqlCommand
        Try

            SelectCommand.Connection = myConn
            SelectCommand.CommandText = "SELECT idclient_category, client_category FROM client_category"

            myDataTable.Clear()
            ' The adapter opens and closes the shared myConn itself when it is closed, so no
            ' explicit Open is needed here.
            Adapter.SelectCommand = SelectCommand

            myDataSetClient_Category.Tables.Clear()
            Adapter.Fill(myDataSetClient_Category)

            ' If the query returns no rows, the combo keeps its previous DataSource, which is the
            ' old table removed from the DataSet, so the old entries stay listed.
            If myDataSetClient_Category.Tables(0).Rows.Count > 0 Then

                ComboBoxClient_Category.DataSource = myDataSetClient_Category.Tables(0)
                ComboBoxClient_Category.DisplayMember = "client_category"
                ComboBoxClient_Category.ValueMember = "idclient_category"

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myDataTable.Dispose()
            Adapter.Dispose()
            SelectCommand.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Lists only the client types of the current ProjectID.
    ''' </summary>
    Private Sub FillDataClient_Client_Type()
        Dim myDataTable As New DataTable
        Dim Adapter As New MySql.Data.MySqlClient.MySqlDataAdapter
        Dim SelectCommand As New MySql.Data.MySqlClient.MySqlCommand
        Try

            SelectCommand.Connection = myConn
            SelectCommand.CommandText = "SELECT idclient_type, client_type FROM client_type WHERE idproject=@idproject"
            SelectCommand.Parameters.AddWithValue("@idproject", ProjectID)

            ' DataSource is cleared before Items.Clear, because Items cannot be cleared while a
            ' DataSource is set. With both reset, an empty result leaves the combo empty instead
            ' of showing another project's types.
            ComboBoxClientType.DataSource = Nothing
            ComboBoxClientType.Items.Clear()

            myDataTable.Clear()
            Adapter.SelectCommand = SelectCommand

            myDataSetClient_Type.Tables.Clear()
            Adapter.Fill(myDataSetClient_Type, "client_type")

            If myDataSetClient_Type.Tables(0).Rows.Count > 0 Then

                ComboBoxClientType.DataSource = myDataSetClient_Type.Tables(0)
                ComboBoxClientType.DisplayMember = "client_type"
                ComboBoxClientType.ValueMember = "idclient_type"

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myDataTable.Dispose()
            Adapter.Dispose()
            SelectCommand.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Like the category list: all branches with no project filter, and an empty result leaves the
    ''' previous entries in the combo.
    ''' </summary>
    Private Sub FillDataClient_Client_Branch()
        Dim myDataTable As New DataTable
        Dim Adapter As New MySql.Data.MySqlClient.MySqlDataAdapter
        Dim SelectCommand As New MySql.Data.MySqlClient.MySqlCommand
        Try

            SelectCommand.Connection = myConn
            SelectCommand.CommandText = "SELECT idclient_branch, client_branch FROM client_branch"

            myDataTable.Clear()
            Adapter.SelectCommand = SelectCommand

            myDataSetClientBranch.Tables.Clear()
            Adapter.Fill(myDataSetClientBranch)

            If myDataSetClientBranch.Tables(0).Rows.Count > 0 Then

                ComboBoxBranch.DataSource = myDataSetClientBranch.Tables(0)
                ComboBoxBranch.DisplayMember = "client_branch"
                ComboBoxBranch.ValueMember = "idclient_branch"

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myDataTable.Dispose()
            Adapter.Dispose()
            SelectCommand.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Areas are limited to the current ProjectID, and the combo is reset first so an empty result
    ''' leaves no stale areas.
    ''' </summary>
    Private Sub FillDataGroup_Area()
        Dim myDataTable As New DataTable
        Dim Adapter As New MySql.Data.MySqlClient.MySqlDataAdapter
        Dim SelectCommand As New MySql.Data.MySqlClient.MySqlCommand
        Try

            SelectCommand.Connection = myConn
            SelectCommand.CommandText = "SELECT idgroup_area, group_area FROM group_area WHERE idproject=@idproject"
            SelectCommand.Parameters.AddWithValue("@idproject", ProjectID)

            ComboBoxGroup_Area.DataSource = Nothing
            ComboBoxGroup_Area.Items.Clear()

            myDataTable.Clear()
            Adapter.SelectCommand = SelectCommand

            myDataSetGroup_Area.Tables.Clear()
            Adapter.Fill(myDataSetGroup_Area, "group_area")

            If myDataSetGroup_Area.Tables(0).Rows.Count > 0 Then

                ComboBoxGroup_Area.DataSource = myDataSetGroup_Area.Tables(0)
                ComboBoxGroup_Area.DisplayMember = "group_area"
                ComboBoxGroup_Area.ValueMember = "idgroup_area"

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myDataTable.Dispose()
            Adapter.Dispose()
            SelectCommand.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Called after the area selection is known. A Nothing argument reaches the query as an empty
    ''' string through If, so the query still runs and yields an empty cluster list.
    ''' </summary>
    Private Sub FillDataCluster(ByVal idgroup_area As String)
        Dim myDataTable As New DataTable
        Dim Adapter As New MySql.Data.MySqlClient.MySqlDataAdapter
        Dim SelectCommand As New MySql.Data.MySqlClient.MySqlCommand
        Try

            SelectCommand.Connection = myConn
            SelectCommand.CommandText = "SELECT idcluster, cluster FROM cluster WHERE idgroup_area=@idgroup_area"
            SelectCommand.Parameters.AddWithValue("@idgroup_area", If(idgroup_area, ""))


            myDataTable.Clear()
            Adapter.SelectCommand = SelectCommand

            myDataSetCluster.Tables.Clear()
            Adapter.Fill(myDataSetCluster, "cluster")

            ' An area with no clusters gets the empty list, so no cluster of the previous area
            ' stays to be picked.
            If myDataSetCluster.Tables(0).Rows.Count > 0 Then

                ' Display and value members are set only when there are rows. The empty branch
                ' binds the empty table so nothing can be picked.
                ComboBoxCluster.DataSource = myDataSetCluster.Tables(0)
                ComboBoxCluster.DisplayMember = "cluster"
                ComboBoxCluster.ValueMember = "idcluster"

            Else
                ComboBoxCluster.DataSource = myDataSetCluster.Tables(0)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myDataTable.Dispose()
            Adapter.Dispose()
            SelectCommand.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Ranks are filtered by ProjectID, but the combo is not reset first, so an empty result leaves
    ''' the previous list in place as with categories.
    ''' </summary>
    Private Sub FillDataRank()
        Dim myDataTable As New DataTable
        Dim Adapter As New MySql.Data.MySqlClient.MySqlDataAdapter
        Dim SelectCommand As New MySql.Data.MySqlClient.MySqlCommand
        Try

            SelectCommand.Connection = myConn
            SelectCommand.CommandText = "SELECT idrank, rank FROM rank WHERE idproject=@idproject"
            SelectCommand.Parameters.AddWithValue("@idproject", ProjectID)

            myDataTable.Clear()
            Adapter.SelectCommand = SelectCommand

            myDataSetRank.Tables.Clear()
            Adapter.Fill(myDataSetRank, "rank")

            If myDataSetRank.Tables(0).Rows.Count > 0 Then

                ComboBoxRank.DataSource = myDataSetRank.Tables(0)
                ComboBoxRank.DisplayMember = "rank"
                ComboBoxRank.ValueMember = "idrank"

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myDataTable.Dispose()
            Adapter.Dispose()
            SelectCommand.Dispose()
        End Try
    End Sub

#End Region

End Class
