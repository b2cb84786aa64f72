' Option Compare Text makes string comparisons in this file, such as InStr, ignore case. These
' frmClient members create a client's account registrations, control entry of subscribed capital,
' link the client to a head account, fill the collector list and close or reopen the client.
' CreateAccount adds one account_register row for each subsidiary gl4 account, taking a document
' number for each row. The subscribed-capital handlers share the form-level decimal_point flag:
' KeyPress sets it from the caret position, and TextChanged reads it to decide whether to
' reformat. Head-account handlers keep the current link in head_account_info, which the set and
' reset buttons both read before deleting the link. Closing edits the bound client row, saves it
' through the adapter and writes an audit entry.
Option Compare Text

Imports System.ComponentModel
Imports MySql.Data.MySqlClient

Partial Public Class frmClient
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only if the rows were created. It returns False if the user lacks rights, if
    ''' the client already has a register row in this project, if no document number is free, or on
    ''' any error. If no document is free partway through the loop, rows already inserted stay in
    ''' place and the result is still False.
    ''' </summary>
    Private Function CreateAccount() As Boolean
        Dim result As Boolean = False
        Dim sql_qry As String
        Dim dt As New DataTable
        Dim da As New MySqlDataAdapter
        Dim cmd As New MySqlCommand
        Dim data_count As String
        Dim idgl4 As String
        Dim idusers As String
        Dim idmode_payment As String
        Dim sched_payment As String
        Dim doc_typeID As String = ""
        Dim idclient As String
        Dim doc_date As String
        Dim doc_num As String
        Dim desc As String

        Try
            ' Admins and users with AddRight may create accounts. Anyone else gets False and sees
            ' no message.
            If gbAdminStatus Or AddRight Then
                cmd.Connection = myConn
                cmd.CommandText = "SELECT count(*) as acc_count FROM account_register WHERE idproject=@idproject AND idclient=@idclient "
                cmd.Parameters.AddWithValue("@idproject", ProjectID)
                cmd.Parameters.AddWithValue("@idclient", CStr(Client_ID))
                da.SelectCommand = cmd
                da.Fill(dt)
                With dt
                    If .Rows.Count > 0 Then
                        data_count = CStr(.Rows(0).Item("acc_count"))
                        ' Any existing account_register row for this client and project stops the
                        ' process, so a second call does not create duplicates.
                        If CDbl(data_count) > 0 Then
                            Exit Try
                        End If
                    End If
                End With


                doc_typeID = Module1.GetDocTypeID("ACCOUNT REGISTER")
                ' cmd is reused for every query, so its parameters must be cleared first.
                ' Otherwise AddWithValue would add a second @idproject to the list.
                cmd.Parameters.Clear()
                cmd.CommandText = "SELECT idgl4, gl4_code, gl4_name FROM gl4 WHERE idproject=@idproject AND account='1' AND subsidiary='1'"
                cmd.Parameters.AddWithValue("@idproject", ProjectID)
                ' This clears the count result's rows so that the loop below sees only the gl4
                ' rows filled next.
                dt.Clear()
                da.SelectCommand = cmd
                da.Fill(dt)

                With dt
                    If .Rows.Count > 0 Then
                        For i As Integer = 0 To .Rows.Count - 1
                            'get the available document number
                            Dim account_doc_register As New ModuleStructures.ACCOUNT_REGISTER_ITEMS
                            ' A document number is requested again on each pass, with the same
                            ' ACCOUNT REGISTER type, for the row about to be inserted.
                            account_doc_register = Module2.GetAvailableAccountDoc(doc_typeID)

                            ' A Nothing id means no document is available. Exit Try skips setting
                            ' result, so the function returns False after the message.
                            If account_doc_register.idaccount_register Is Nothing Then
                                MsgBox("No available document. Please issue document.", vbOKOnly + vbInformation, Me.Text)
                                Exit Try
                            End If

                            doc_num = account_doc_register.idaccount_register

                            ' The server date is used instead of the local clock so that all
                            ' clients stamp the same day.
                            doc_date = Format(GetServerDate(), "yyyy-MM-dd")
                            idgl4 = CStr(.Rows(i).Item("idgl4"))
                            idclient = CStr(Client_ID)
                            idusers = gsUserID
                            sched_payment = CStr(0)
                            idmode_payment = CStr(4)
                            ' desc holds the server date as yyyy-MM-dd and is bound to
                            ' @date_created below.
                            desc = Format(GetServerDate(), "yyyy-MM-dd")

                            ' This uses MySQL's INSERT ... SET form. sched_payment, idmodepayment,
                            ' forwarded, closed and posted are fixed literals in the SQL text, and
                            ' only the @ values vary per row.
                            sql_qry = "INSERT INTO account_register " & _
                            "SET idproject=@idproject," & _
                            "iddoc_num=@iddoc_num," & _
                            "doc_date=@doc_date," & _
                            "idgl4=@idgl4," & _
                            "idclient=@idclient," & _
                            "idusers=@idusers," & _
                            "sched_payment='0'," & _
                            "idmodepayment='4'," & _
                            "forwarded='0'," & _
                            "closed='0'," & _
                            "posted='1'," & _
                            "date_created=@date_created," & _
                            "forward_balance=null"

                            cmd.CommandText = sql_qry
                            cmd.Parameters.Clear()
                            cmd.Parameters.AddWithValue("@idproject", ProjectID)
                            cmd.Parameters.AddWithValue("@iddoc_num", doc_num)
                            cmd.Parameters.AddWithValue("@doc_date", doc_date)
                            cmd.Parameters.AddWithValue("@idgl4", idgl4)
                            cmd.Parameters.AddWithValue("@idclient", idclient)
                            cmd.Parameters.AddWithValue("@idusers", idusers)
                            cmd.Parameters.AddWithValue("@date_created", desc)
                            ' Each insert runs as its own statement, with no transaction around
                            ' the loop.
                            cmd.ExecuteNonQuery()
                        Next
                    End If
                End With

                result = True
            End If
        Catch ex As Exception
            ' Errors are only shown to the user. result stays False, and Finally still disposes
            ' the table, adapter and command.
            MsgBox(ex.Message, MsgBoxStyle.Information, Me.Text)
        Finally
            dt.Dispose()
            da.Dispose()
            cmd.Dispose()
        End Try

        Return result
    End Function

    ''' <summary>
    ''' The category list is reloaded after the dialog closes, so categories added or changed there
    ''' appear in the combo.
    ''' </summary>
    Private Sub ButtonCategory_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonCategory.Click
        fClientCategory.ShowDialog()
        FillDataClient_Category()
        RefreshClient()
    End Sub

    Private Sub ButtonShowImages_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonShowImages.Click
        FillDataClientImage()
    End Sub

    ''' <summary>
    ''' The selected category is passed to the dialog, and the returned code is used only for a new,
    ''' unsaved client (Client_ID = 0). An existing client's code is never overwritten here.
    ''' </summary>
    Private Sub ButtonLastNumber_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonLastNumber.Click
        fSelectClientLastNumber.idclient_category_pass = ComboBoxClient_Category.SelectedValue
        If fSelectClientLastNumber.ShowDialog = Windows.Forms.DialogResult.OK Then
            If Client_ID = 0 Then
                TextBoxClientCode.Text = CStr(fSelectClientLastNumber.client_code_return)
                TextBoxAccountName.Focus()
            End If
        End If
    End Sub

    Private Sub TextBoxSubscribedCapital_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TextBoxSubscribedCapital.KeyPress
        Try
            'Allows the user to enter only digits and the point (.)
            If Not Char.IsNumber(e.KeyChar) And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 46 Then e.KeyChar = ChrW(0)
            'Allow the user to enter only one point (.)
            If Asc(e.KeyChar) = 46 Then
                ' KeyPress runs before the character is inserted, so the check looks at the text
                ' before this keystroke. A second point is blocked by replacing the key with
                ' ChrW(0).
                If InStr(TextBoxSubscribedCapital.Text, ".") <> 0 Then e.KeyChar = ChrW(0)
                Dim decimal_length As Integer = 2
                ' When a point already exists, the last two characters are selected so the next
                ' digits replace the decimals. For example, in "1,234.56" (length 8) the selection
                ' starts at 6 with length 2 and covers "56".
                If InStr(TextBoxSubscribedCapital.Text, ".") <> 0 AndAlso TextBoxSubscribedCapital.Text.Length > decimal_length Then
                    TextBoxSubscribedCapital.SelectionStart = TextBoxSubscribedCapital.Text.Length - decimal_length
                    TextBoxSubscribedCapital.SelectionLength = decimal_length
                End If
            End If
            Dim bPoint As Integer
            Dim crPos As Integer
            ' InStr is 1-based and returns 0 when there is no point. decimal_point is True when
            ' the caret is at or after the point's position. For example, with "12.00", bPoint is
            ' 3: a caret at 2 gives False, and a caret at 3 gives True. With no point, bPoint is
            ' 0, so the flag is always True.
            bPoint = InStr(TextBoxSubscribedCapital.Text, ".")
            crPos = TextBoxSubscribedCapital.SelectionStart
            If crPos < bPoint Then
                decimal_point = False
            Else
                decimal_point = True
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub TextBoxSubscribedCapital_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles TextBoxSubscribedCapital.LostFocus
        If IsNumeric(TextBoxSubscribedCapital.Text) Then
            ' On leaving the box, the value is shown with two decimals and digit grouping, for
            ' example 5000 becomes "5,000.00".
            TextBoxSubscribedCapital.Text = FormatNumber(CDbl(TextBoxSubscribedCapital.Text), 2, TriState.True, TriState.True, TriState.UseDefault)
        End If
    End Sub

    Private Sub TextBoxSubscribedCapital_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TextBoxSubscribedCapital.TextChanged
        Try
            Dim decimal_length As Integer
            If Len(TextBoxSubscribedCapital.Text) > 0 Then
                ' The value is reformatted only while editing the whole-number part (decimal_point
                ' False). This keeps the digits being typed after the point from being rounded
                ' away.
                If Not decimal_point Then
                    decimal_length = 2
                    TextBoxSubscribedCapital.Text = FormatNumber(CDbl(TextBoxSubscribedCapital.Text), decimal_length, TriState.True, TriState.True, TriState.UseDefault)
                    ' The caret goes just before ".00". For example, typing "1" after "5,000" in
                    ' "5,000.00" gives "5,0001.00", which is reformatted to "50,001.00", and the
                    ' caret lands at 9 - 3 = 6.
                    TextBoxSubscribedCapital.SelectionStart = TextBoxSubscribedCapital.Text.Length - (decimal_length + 1)
                    TextBoxSubscribedCapital.SelectionLength = 0
                End If
            End If
        Catch ex As Exception
            ' Text that CDbl cannot convert, such as a lone ".", ends up here. The message is
            ' shown and the text is left as typed.
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub TextBoxSubscribedCapital_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles TextBoxSubscribedCapital.Validating
        ' Cancelling keeps focus in the box until a number is entered.
        If Not IsNumeric(TextBoxSubscribedCapital.Text) Then
            e.Cancel = True
        Else
            Dim subscribed_capital As Double = 0
            subscribed_capital = Math.Round(CDbl(TextBoxSubscribedCapital.Text), 2)
            ' Zero skips the range check, so an empty subscription entered as 0 is allowed.
            If subscribed_capital = 0 Then Exit Sub
            ' After rounding to two decimals, the accepted range is 5,000.00 to 200,000.00
            ' inclusive. For example, 200000.004 rounds to 200000.00 and passes, while 4999.99 is
            ' refused and focus stays in the box.
            If subscribed_capital > 200000.0 Then
                e.Cancel = True
                MsgBox("Subscription must be equal or less than 200,000.00", MsgBoxStyle.Information, Me.Text)
            End If
            If subscribed_capital < 5000.0 Then
                e.Cancel = True
                MsgBox("Subscription must be equal or more than 5,000.00", MsgBoxStyle.Information, Me.Text)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Admins get every panel enabled. Non-admins with AddRight also get every panel, but the
    ''' client code box is turned off. All other users get every panel disabled. The client code box
    ''' is not re-enabled in the other branches.
    ''' </summary>
    Private Sub Disable_Edit()
        If Not gbAdminStatus Then
            If AddRight Then
                TextBoxClientCode.Enabled = False
                TableLayoutPanelGeneral.Enabled = True
                TableLayoutPanelPersonal.Enabled = True
                TableLayoutPanelAddress.Enabled = True
                TableLayoutPanelBusiness.Enabled = True
                TableLayoutPanelContact.Enabled = True
                TableLayoutPanelBeneficiary.Enabled = True
                TableLayoutPanelSubscription.Enabled = True
                TableLayoutPanelOther.Enabled = True
                TableLayoutPanelPicture.Enabled = True
            Else
                TableLayoutPanelGeneral.Enabled = False
                TableLayoutPanelPersonal.Enabled = False
                TableLayoutPanelAddress.Enabled = False
                TableLayoutPanelBusiness.Enabled = False
                TableLayoutPanelContact.Enabled = False
                TableLayoutPanelBeneficiary.Enabled = False
                TableLayoutPanelSubscription.Enabled = False
                TableLayoutPanelOther.Enabled = False
                TableLayoutPanelPicture.Enabled = False
            End If
        Else
            TableLayoutPanelGeneral.Enabled = True
            TableLayoutPanelPersonal.Enabled = True
            TableLayoutPanelAddress.Enabled = True
            TableLayoutPanelBusiness.Enabled = True
            TableLayoutPanelContact.Enabled = True
            TableLayoutPanelBeneficiary.Enabled = True
            TableLayoutPanelSubscription.Enabled = True
            TableLayoutPanelOther.Enabled = True
            TableLayoutPanelPicture.Enabled = True
        End If
    End Sub

    Private Sub TextBoxClientCode_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles TextBoxClientCode.Validating
        ' Leading and trailing spaces are removed before the value leaves the box, so saved codes
        ' and names carry no padding.
        TextBoxClientCode.Text = Trim(TextBoxClientCode.Text)
    End Sub

    Private Sub TextBoxAccountName_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles TextBoxAccountName.Validating
        TextBoxAccountName.Text = Trim(TextBoxAccountName.Text)
    End Sub

    ''' <summary>
    ''' Save, Create Account and Delete are always switched together.
    ''' </summary>
    Private Sub Enable_Save_button(ByVal turn_on As Boolean)
        If turn_on Then
            ButtonSave.Enabled = True
            ButtonCreateAccount.Enabled = True
            ButtonDelete.Enabled = True
        Else
            ButtonSave.Enabled = False
            ButtonCreateAccount.Enabled = False
            ButtonDelete.Enabled = False
        End If
    End Sub

    Private Sub ButtonSetHeadAccount_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonSetHeadAccount.Click
        Try
            ' A head account link needs the client's saved id, so an unsaved record (id 0) is
            ' refused.
            If Client_ID = 0 Then
                MsgBox("Please Save the record first.", MsgBoxStyle.Information)
            Else
                If fSelectClient.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' The old link is removed only after the self-check below, so picking this
                    ' same client keeps the current head account link.
                    If fSelectClient.Idclient_return <> Client_ID Then
                        ' The link stored in head_account_info is removed first, and then
                        ' head_account_info is replaced with the selection. The reset button later
                        ' reads these same fields. Client_ID is converted to the String parameter.
                        HeadAccountDelete(head_account_info.idclient, Client_ID)
                        head_account_info.idclient = fSelectClient.Idclient_return
                        head_account_info.client_code = fSelectClient.client_code_return
                        head_account_info.client_name = fSelectClient.client_name_return
                        ' HeadAccountAdd inserts only if the pair is not already present. Errors
                        ' from either call are rethrown and shown by the Catch below.
                        HeadAccountAdd(head_account_info.idclient, Client_ID)
                        TextBoxHeadAccount.Text = fSelectClient.client_code_return & " " & fSelectClient.client_name_return
                    Else
                        MsgBox("Selected the same client, please try again.", MsgBoxStyle.Information, Me.Text)
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly)
        End Try
    End Sub

    ''' <summary>
    ''' This runs a select and then an insert on the same command, and the two @ parameters stay
    ''' attached for the insert. Repeating a call for an existing pair does nothing.
    ''' </summary>
    Private Sub HeadAccountAdd(ByVal head_account_id As String, ByVal sub_account_id As String)
        Dim cmd As New MySqlCommand
        Dim da As New MySqlDataAdapter
        Dim dt As New DataTable
        Try
            cmd.Connection = myConn
            cmd.CommandText = "SELECT head_account_id FROM head_account WHERE head_account_id=@head_account_id AND sub_account_id=@sub_account_id"
            cmd.Parameters.AddWithValue("@head_account_id", head_account_id)
            cmd.Parameters.AddWithValue("@sub_account_id", sub_account_id)
            da.SelectCommand = cmd
            da.Fill(dt)
            If dt.Rows.Count <= 0 Then
                cmd.CommandText = "INSERT INTO head_account SET head_account_id=@head_account_id, sub_account_id=@sub_account_id"
                cmd.ExecuteNonQuery()
            End If

        Catch ex As Exception
            ' The error is rethrown to the caller, so the caller decides how to report it. Finally
            ' still disposes everything.
            Throw
        Finally
            cmd.Dispose()
            da.Dispose()
            dt.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' This deletes only the exact head/sub pair. If no row matches, the statement affects nothing
    ''' and raises no error.
    ''' </summary>
    Private Sub HeadAccountDelete(ByVal head_account_id As String, ByVal sub_account_id As String)
        Dim cmd As New MySqlCommand
        Try
            cmd.Connection = myConn
            cmd.CommandText = "DELETE FROM head_account WHERE head_account_id=@head_account_id AND sub_account_id=@sub_account_id"
            cmd.Parameters.AddWithValue("@head_account_id", head_account_id)
            cmd.Parameters.AddWithValue("@sub_account_id", sub_account_id)
            ' Errors are not handled here; they are rethrown to the caller.
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Throw
        Finally
            cmd.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' All three fields start as Nothing, so a client with no head account gets an empty result.
    ''' </summary>
    Private Function GetHeadAccount(ByVal sub_account_id As String) As ModuleStructures.CLIENT_INFO
        Dim cmd As New MySqlCommand
        Dim da As New MySqlDataAdapter
        Dim dt As New DataTable

        GetHeadAccount.idclient = Nothing
        GetHeadAccount.client_code = Nothing
        GetHeadAccount.client_name = Nothing

        Try
            cmd.Connection = myConn
            cmd.CommandText = "SELECT h.head_account_id, c.client_code, c.account_name, c.idclient " & _
            "FROM head_account h " & _
            "LEFT JOIN client c ON h.head_account_id=c.idclient " & _
            "WHERE sub_account_id=@sub_account_id"
            cmd.Parameters.AddWithValue("@sub_account_id", sub_account_id)

            da.SelectCommand = cmd
            da.Fill(dt)
            ' Only the first matching row is used. Because of the LEFT JOIN, a missing head client
            ' gives DBNull columns. CStr then throws at the first read, and the error is shown
            ' while all fields remain Nothing.
            If dt.Rows.Count > 0 Then
                Dim head_account_number As String = CStr(dt.Rows(0).Item("client_code"))
                Dim head_account_name As String = CStr(dt.Rows(0).Item("account_name"))

                GetHeadAccount.idclient = CStr(dt.Rows(0).Item("idclient"))
                GetHeadAccount.client_code = CStr(dt.Rows(0).Item("client_code"))
                GetHeadAccount.client_name = CStr(dt.Rows(0).Item("account_name"))
            End If

        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly)
        Finally
            cmd.Dispose()
            da.Dispose()
            dt.Dispose()
        End Try
    End Function

    Private Sub ButtonResetHeadAccount_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonResetHeadAccount.Click
        Try
            If MsgBox("Reset Head account. Continue?", MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                ' The delete uses the head id stored in head_account_info. Only the textbox is
                ' cleared here; head_account_info keeps its values.
                HeadAccountDelete(head_account_info.idclient, Client_ID)
                TextBoxHeadAccount.Text = ""
                MsgBox("Done.", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly)
        End Try
    End Sub

    Private Sub FillDataCollector()
        Dim dt_collector As New DataTable
        Dim da_collector As New MySqlDataAdapter
        Dim cmd As New MySqlCommand
        Try
            cmd.Connection = myConn
            cmd.CommandText = "SELECT idcollector, concat(surname,', ',firstname) as collector_name " & _
                "FROM collector " & _
                "WHERE idproject =@idproject"
            cmd.Parameters.AddWithValue("@idproject", ProjectID)
            ' DataSource is cleared before Items.Clear, because a bound ComboBox does not allow
            ' changes to its Items collection.
            ComboBoxCollector.DataSource = Nothing
            ComboBoxCollector.Items.Clear()
            dt_collector.Clear()
            da_collector.SelectCommand = cmd
            ' Removing the old tables first makes Tables(0) the newly filled "collector" table.
            ' Otherwise Fill would reuse the earlier table.
            myDataSetCollector.Tables.Clear()
            da_collector.Fill(myDataSetCollector, "collector")
            ' With no collectors for the project, the combo is left unbound and empty.
            If myDataSetCollector.Tables(0).Rows.Count > 0 Then
                ComboBoxCollector.DataSource = myDataSetCollector.Tables(0)
                ComboBoxCollector.DisplayMember = "collector_name"
                ComboBoxCollector.ValueMember = "idcollector"
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly)
        Finally
            dt_collector.Dispose()
            da_collector.Dispose()
            cmd.Dispose()
        End Try
    End Sub

    Private Sub ButtonCollector_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonCollector.Click
        fSelectCollector.ShowDialog()
        ' The collector list and the client view are reloaded after the dialog closes, so changes
        ' made there are shown.
        FillDataCollector()
        RefreshClient()
    End Sub

    Private Sub ButtonClosedAccount_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonClosedAccount.Click
        Dim client_code As String
        Dim client_name As String
        Try
            ' Only admins may close or reopen a client. Exit Try still passes through Finally,
            ' which resets the cursor.
            If Not gbAdminStatus Then
                MsgBox("Not Authorized.", MsgBoxStyle.Information, "Closing Account")
                Exit Try
            End If
            ' The checkbox state chooses the direction: unchecked leads to closing, and checked
            ' leads to reopening. The default button is No on both prompts.
            If CheckBoxClosed.Checked = False Then
                Me.Cursor = Cursors.WaitCursor
                ' DoEvents lets the wait cursor appear before the confirmation box blocks the
                ' thread.
                Application.DoEvents()
                If MsgBox("CLOSE this Account?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, "Closing Account") = vbYes Then
                    ' Row 0 of the client dataset is the record on screen. Appending "" turns a
                    ' DBNull value into an empty string for the audit text.
                    client_code = myDataSetClient.Tables(0).Rows(0).Item("client_code") & ""
                    client_name = myDataSetClient.Tables(0).Rows(0).Item("account_name") & ""

                    CheckBoxClosed.Checked = True
                    myDataSetClient.Tables(0).Rows(0).Item("closed") = True
                    myDataSetClient.Tables(0).Rows(0).Item("date_closed") = GetServerDate()
                    ' EndEdit commits the pending binding edits into the row before Update writes
                    ' the table back to the database.
                    myBindingSourceClient.EndEdit()
                    myAdapterClient.Update(myDataSetClient.Tables(0))

                    audit_doc_date = Format(GetServerDate(), "yyyy-MM-dd")
                    audit_reference = client_code & "-" & client_name
                    audit_activity = "CLOSING"
                    audit_str = audit_reference

                    ' The audit entry records the activity and "client_code-client_name", for
                    ' example "C001-Smith" with the activity CLOSING.
                    ModuleAudit.Add_Audit_Trail(audit_activity, "CLIENT", audit_str)
                    MsgBox("You have closed the account successfully.", MsgBoxStyle.Information, "Closing Account")
                    LabelClosedAccount.Text = "CLOSED ACCOUNT"
                End If
            Else
                Me.Cursor = Cursors.WaitCursor
                Application.DoEvents()
                If MsgBox("UN-CLOSE this Account?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, "Closing Account") = vbYes Then
                    client_code = myDataSetClient.Tables(0).Rows(0).Item("client_code") & ""
                    client_name = myDataSetClient.Tables(0).Rows(0).Item("account_name") & ""

                    CheckBoxClosed.Checked = False
                    myDataSetClient.Tables(0).Rows(0).Item("closed") = False
                    ' Reopening also stamps date_closed with the current server date instead of
                    ' clearing it.
                    myDataSetClient.Tables(0).Rows(0).Item("date_closed") = GetServerDate()
                    myBindingSourceClient.EndEdit()
                    myAdapterClient.Update(myDataSetClient.Tables(0))

                    audit_doc_date = Format(GetServerDate(), "yyyy-MM-dd")
                    audit_reference = client_code & "-" & client_name
                    audit_activity = "UNCLOSED"
                    audit_str = audit_reference

                    ModuleAudit.Add_Audit_Trail(audit_activity, "CLIENT", audit_str)
                    MsgBox("You have UN-CLOSED the account successfully.", MsgBoxStyle.Information, "Closing Account")
                    LabelClosedAccount.Text = "ACTIVE"
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly)
        Finally
            ' The cursor is reset on every path, including a refused prompt or an error.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class
