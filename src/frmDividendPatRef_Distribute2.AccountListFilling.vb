' Starts a journal voucher transaction, loads general-ledger account lists into the form's combo
' boxes, limits two text fields to decimal keystrokes, and checks whether a transaction already
' has detail rows. SelectDocument takes a document number from the selection dialog, reloads the
' tran table for it through FillData_Tran, then adds and saves a header row and stores the new key
' in the shared id field, which IsJVDocAvailable later counts trandet rows against. Each FillData
' routine runs its own command and adapter on the shared myConn, binds the result to one combo box
' and selects the first entry. The shared myDataSetTran, myAdapterTran, myCommand, myReader,
' DocType_ID and id link these methods, so the transaction must be created before the detail check
' means anything.
Partial Public Class frmDividendPatRef_Distribute2
    Inherits System.Windows.Forms.Form

    Private Sub SelectDocument()
        Try

            Dim Num_Doc As String = Nothing
            Dim Num_Doc_Series As String = Nothing

            ' DocType_ID is a shared field, so FillData_Tran and the new row both use the document
            ' type set here.
            DocType_ID = GetDocTypeID("JOURNAL VOUCHER")
            fSelectDocumentUnused.iddoc_type_pass = DocType_ID
            fSelectDocumentUnused.iddoc_num_search_pass = "0"

            ' Nothing is loaded, inserted or marked used unless the dialog returns OK, so
            ' cancelling leaves the form unchanged.
            If fSelectDocumentUnused.ShowDialog = Windows.Forms.DialogResult.OK Then
                Num_Doc = fSelectDocumentUnused.iddoc_num_return
                Num_Doc_Series = fSelectDocumentUnused.doc_num_return
                lblDocNumber.Text = Num_Doc_Series
                ' FillData_Tran clears and refills myDataSetTran, so it must run before NewRow;
                ' otherwise Tables(0) could still be a table from an earlier selection.
                FillData_Tran(Num_Doc)

                Dim row As DataRow = myDataSetTran.Tables(0).NewRow
                row("idproject") = ProjectID
                row("iddoc_num") = Num_Doc
                row("idusers") = gsUserID
                row("iddoc_type") = DocType_ID

                ' The posting date goes through DateValidation and is written back to the picker,
                ' so the control and the saved doc_date hold the same value.
                dtPostingDate.Value = DateValidation(dtPostingDate.Value)
                row("doc_date") = dtPostingDate.Value
                row("cancelled") = False
                row("posted") = False
                row("date_created") = GetServerDate()
                row("update_tag") = False
                row("summary") = False  '1 = ON  0 = Off
                row("reprint") = False  '1 = ON  0 = Off
                myDataSetTran.Tables(0).Rows.Add(row)
                ' EndEdit commits any edit pending in the binding source, so Update sends the
                ' added row to the database as an insert.
                Me.myBindingSourceTran.EndEdit()
                myAdapterTran.Update(myDataSetTran.Tables(0))

                ' The key is read back after the insert, and Rows(0) is the new row only when
                ' FillData_Tran loaded no existing rows for this document number.
                id = GetLastID()
                myDataSetTran.Tables(0).Rows(0).Item("idtran") = id

                'update the number
                DocumentUsed(Num_Doc)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FillData_Tran(ByVal iddoc_num As String)
        Try
            ' Clearing the tables first makes Tables(0) the freshly filled "tran" table, which
            ' SelectDocument and the binding source both rely on.
            myDataSetTran.Tables.Clear()
            ' CInt throws on a non-numeric ProjectID or DocType_ID; the Catch then shows the
            ' message and the table stays empty.
            myAdapterTran.SelectCommand.Parameters("@idproject").Value = CInt(ProjectID)
            myAdapterTran.SelectCommand.Parameters("@iddoc_type").Value = CInt(DocType_ID)
            myAdapterTran.SelectCommand.Parameters("@iddoc_num").Value = iddoc_num
            myAdapterTran.Fill(myDataSetTran, "tran")
            myBindingSourceTran.DataSource = myDataSetTran.Tables(0)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' The cursor is reset in Finally, so it returns to normal whether the fill succeeds or
            ' fails.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnPostInterest_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPostInterest.Click
        PostInterest()
    End Sub

    ''' <summary>
    ''' Accepts digits, control keys such as Backspace, and a single decimal point that is not the
    ''' first character. For example, with "12.5" in the box a second "." is rejected, and in an
    ''' empty box "." is rejected. Only typed keys are checked, so pasted text is not filtered.
    ''' </summary>
    Private Sub txtInterestPerAnnum_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If CType(sender, TextBox).Text = String.Empty And e.KeyChar = "."c Then
            e.Handled = True

        ElseIf CType(sender, TextBox).Text.Contains(".") And e.KeyChar = "."c Then
            e.Handled = True

        ElseIf Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "."c) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same filter as the interest field: no leading point, no second point, and only digits,
    ''' control keys and a point allowed.
    ''' </summary>
    Private Sub txtMinimumBalanceToCompute_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If CType(sender, TextBox).Text = String.Empty And e.KeyChar = "."c Then
            e.Handled = True

        ElseIf CType(sender, TextBox).Text.Contains(".") And e.KeyChar = "."c Then
            e.Handled = True

        ElseIf Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "."c) Then
            e.Handled = True
        End If
    End Sub

    Private Function IsJVDocAvailable() As Boolean
        ' Starts as True and turns False when at least one trandet row has this idtran; an
        ' error is shown and returns False.
        IsJVDocAvailable = True
        Try
            Dim total As Integer = 0
            ' The shared id set by SelectDocument is placed straight into the SQL text, so the
            ' count applies to the most recently created transaction.
            myCommand.CommandText = "SELECT count(*) FROM trandet td WHERE td.idtran='" & id & "'"
            myReader = myCommand.ExecuteReader()
            If myReader.HasRows Then
                myReader.Read()
                ' The column is looked up by the name MySQL gives an unaliased count(*), so
                ' changing the query's select list requires changing this name too.
                total = myReader.GetValue(myReader.GetOrdinal("count(*)"))
                If total > 0 Then
                    IsJVDocAvailable = False
                End If
            Else
                Exit Function
            End If

        Catch ex As Exception
            IsJVDocAvailable = False
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        Finally
            ' The shared reader is closed in Finally because the connection cannot run another
            ' command while a reader on it stays open.
            If Not myReader.IsClosed Then
                myReader.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Setting Enabled on a GroupBox also disables every control inside it, so these two methods
    ''' switch the whole input area at once.
    ''' </summary>
    Private Sub DisableButtons()
        With Me
            .GroupBox1.Enabled = False
            .GroupBox2.Enabled = False
        End With
    End Sub
    Private Sub EnableButtons()
        With Me
            .GroupBox1.Enabled = True
            .GroupBox2.Enabled = True
        End With
    End Sub
    Private Sub FillData_ClientType()
        ' A local command and adapter are used so the shared myCommand and its reader are not
        ' disturbed; all three are disposed in Finally.
        Dim myCommand As New MySql.Data.MySqlClient.MySqlCommand
        Dim myData As DataSet = New DataSet
        Dim myAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter
        Try
            myCommand.Connection = myConn

            'get client type hdr
            myData.Tables.Clear()
            ' Client types are listed alphabetically, so SelectedIndex 0 picks the first name in
            ' that order.
            myCommand.CommandText = "SELECT idclient_type, client_type FROM client_type ORDER BY client_type"
            myData.Tables.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData, "account")
            If myData.Tables(0).Rows.Count > 0 Then
                With ComboBoxClientType
                    .DataSource = myData.Tables(0)
                    .DisplayMember = "client_type"
                    .ValueMember = "idclient_type"
                    .SelectedIndex = 0
                End With
            Else
                ' With no rows the combo box is left unbound and nothing is selected.
                Exit Sub
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myCommand.Dispose()
            myData.Dispose()
            myAdapter.Dispose()
        End Try
    End Sub
    Private Sub FillData_NoMortuary()
        Dim myCommand As New MySql.Data.MySqlClient.MySqlCommand
        Dim myData As DataSet = New DataSet
        Dim myAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter
        Try
            myCommand.Connection = myConn

            'GET ACCOUNT
            myData.Tables.Clear()
            ' gl_name falls back to gl4_name when short_name is empty or null; for example, a row
            ' with short_name '' and gl4_name 'Cash' shows as 'Cash'.
            myCommand.CommandText = "SELECT idgl4, gl4_code, IF(short_name='' or isnull(short_name),gl4_name,short_name) as gl_name FROM gl4 " & _
                "WHERE idproject=@idproject AND subsidiary='1' AND account='1' " & _
                "ORDER BY gl4_code"
            ' The project is passed as a parameter, so only accounts of the current ProjectID
            ' appear, limited to those flagged subsidiary and account.
            myCommand.Parameters.AddWithValue("@idproject", ProjectID)
            myData.Tables.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData, "no_mortuary")
            If myData.Tables(0).Rows.Count > 0 Then
                With ComboBoxNoMortuary
                    .DataSource = myData.Tables(0)
                    .DisplayMember = "gl_name"
                    .ValueMember = "idgl4"
                    .SelectedIndex = 0
                End With
            Else
                Exit Sub
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myCommand.Dispose()
            myData.Dispose()
            myAdapter.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Same query as FillData_NoMortuary, ordered by gl4_code, but bound to cboShare1.
    ''' </summary>
    Private Sub FillData_Accounts()
        Dim myCommand As New MySql.Data.MySqlClient.MySqlCommand
        Dim myData As DataSet = New DataSet
        Dim myAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter
        Try
            myCommand.Connection = myConn

            'GET ACCOUNT
            myData.Tables.Clear()
            myCommand.CommandText = "SELECT idgl4, gl4_code, IF(short_name='' or isnull(short_name),gl4_name,short_name) as gl_name FROM gl4 " & _
                "WHERE idproject=@idproject AND subsidiary='1' AND account='1' " & _
                "ORDER BY gl4_code"
            myCommand.Parameters.AddWithValue("@idproject", ProjectID)
            myData.Tables.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData, "account")
            If myData.Tables(0).Rows.Count > 0 Then
                With cboShare1
                    .DataSource = myData.Tables(0)
                    .DisplayMember = "gl_name"
                    .ValueMember = "idgl4"
                    .SelectedIndex = 0
                End With
            Else
                Exit Sub
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myCommand.Dispose()
            myData.Dispose()
            myAdapter.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Identical query bound to cboShare2; each combo box receives its own DataSet, so selecting in
    ''' one does not move the others.
    ''' </summary>
    Private Sub FillData_Accounts2()
        Dim myCommand As New MySql.Data.MySqlClient.MySqlCommand
        Dim myData As DataSet = New DataSet
        Dim myAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter
        Try
            myCommand.Connection = myConn

            'GET ACCOUNT
            myData.Tables.Clear()
            myCommand.CommandText = "SELECT idgl4, gl4_code, IF(short_name='' or isnull(short_name),gl4_name,short_name) as gl_name FROM gl4 " & _
                "WHERE idproject=@idproject AND subsidiary='1' AND account='1' " & _
                "ORDER BY gl4_code"
            myCommand.Parameters.AddWithValue("@idproject", ProjectID)
            myData.Tables.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData, "account")
            If myData.Tables(0).Rows.Count > 0 Then
                With cboShare2
                    .DataSource = myData.Tables(0)
                    .DisplayMember = "gl_name"
                    .ValueMember = "idgl4"
                    .SelectedIndex = 0
                End With
            Else
                Exit Sub
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myCommand.Dispose()
            myData.Dispose()
            myAdapter.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Identical subsidiary-account query bound to cboMortuary.
    ''' </summary>
    Private Sub FillData_Accounts3()
        Dim myCommand As New MySql.Data.MySqlClient.MySqlCommand
        Dim myData As DataSet = New DataSet
        Dim myAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter
        Try
            myCommand.Connection = myConn

            'GET ACCOUNT
            myData.Tables.Clear()
            myCommand.CommandText = "SELECT idgl4, gl4_code, IF(short_name='' or isnull(short_name),gl4_name,short_name) as gl_name FROM gl4 " & _
                "WHERE idproject=@idproject AND subsidiary='1' AND account='1' " & _
                "ORDER BY gl4_code"
            myCommand.Parameters.AddWithValue("@idproject", ProjectID)
            myData.Tables.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData, "account")
            If myData.Tables(0).Rows.Count > 0 Then
                With cboMortuary
                    .DataSource = myData.Tables(0)
                    .DisplayMember = "gl_name"
                    .ValueMember = "idgl4"
                    .SelectedIndex = 0
                End With
            Else
                Exit Sub
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myCommand.Dispose()
            myData.Dispose()
            myAdapter.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Identical subsidiary-account query bound to cboSavingsDeposit.
    ''' </summary>
    Private Sub FillData_Accounts4()
        Dim myCommand As New MySql.Data.MySqlClient.MySqlCommand
        Dim myData As DataSet = New DataSet
        Dim myAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter
        Try
            myCommand.Connection = myConn

            'GET ACCOUNT
            myData.Tables.Clear()
            myCommand.CommandText = "SELECT idgl4, gl4_code, IF(short_name='' or isnull(short_name),gl4_name,short_name) as gl_name FROM gl4 " & _
                "WHERE idproject=@idproject AND subsidiary='1' AND account='1' " & _
                "ORDER BY gl4_code"
            myCommand.Parameters.AddWithValue("@idproject", ProjectID)
            myData.Tables.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData, "account")
            If myData.Tables(0).Rows.Count > 0 Then
                With cboSavingsDeposit
                    .DataSource = myData.Tables(0)
                    .DisplayMember = "gl_name"
                    .ValueMember = "idgl4"
                    .SelectedIndex = 0
                End With
            Else
                Exit Sub
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myCommand.Dispose()
            myData.Dispose()
            myAdapter.Dispose()
        End Try
    End Sub
    Private Sub FillData_Dividend_Payable()
        Dim myCommand As New MySql.Data.MySqlClient.MySqlCommand
        Dim myData As DataSet = New DataSet
        Dim myAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter
        Try
            myCommand.Connection = myConn

            'GET ACCOUNT
            myData.Tables.Clear()
            ' Unlike the share and mortuary lists, this query has no subsidiary or account filter,
            ' so every gl4 row of the project appears, ordered by gl4_name rather than code.
            myCommand.CommandText = "SELECT idgl4, gl4_code, IF(short_name='' or isnull(short_name),gl4_name,short_name) as gl_name FROM gl4 " & _
                "WHERE idproject=@idproject " & _
                "ORDER BY gl4_name"
            myCommand.Parameters.AddWithValue("@idproject", ProjectID)
            myData.Tables.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData, "account")
            If myData.Tables(0).Rows.Count > 0 Then
                With cboDividendPayable
                    .DataSource = myData.Tables(0)
                    .DisplayMember = "gl_name"
                    .ValueMember = "idgl4"
                    .SelectedIndex = 0
                End With
            Else
                Exit Sub
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myCommand.Dispose()
            myData.Dispose()
            myAdapter.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Same unfiltered, name-ordered account list as FillData_Dividend_Payable, bound to
    ''' cboPatRefPayable.
    ''' </summary>
    Private Sub FillData_PatRef_Payable()
        Dim myCommand As New MySql.Data.MySqlClient.MySqlCommand
        Dim myData As DataSet = New DataSet
        Dim myAdapter As New MySql.Data.MySqlClient.MySqlDataAdapter
        Try
            myCommand.Connection = myConn

            'GET ACCOUNT
            myData.Tables.Clear()
            myCommand.CommandText = "SELECT idgl4, gl4_code, IF(short_name='' or isnull(short_name),gl4_name,short_name) as gl_name FROM gl4 " & _
                "WHERE idproject=@idproject " & _
                "ORDER BY gl4_name"
            myCommand.Parameters.AddWithValue("@idproject", ProjectID)
            myData.Tables.Clear()
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData, "account")
            If myData.Tables(0).Rows.Count > 0 Then
                With cboPatRefPayable
                    .DataSource = myData.Tables(0)
                    .DisplayMember = "gl_name"
                    .ValueMember = "idgl4"
                    ' Selecting index 0 sets a default account, so the combo box never starts
                    ' empty when the project has accounts.
                    .SelectedIndex = 0
                End With
            Else
                Exit Sub
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myCommand.Dispose()
            myData.Dispose()
            myAdapter.Dispose()
        End Try
    End Sub

End Class
