' Turns a delimited collection file into one posted transaction. Load fills the account,
' total-account and document-type combos; Import runs ImportFile, which parses the file and looks
' up each line's client and open account register. It fills three tables of myDataSetImported that
' the three grids show through their binding sources. A document number is chosen through the
' starting-number dialog or SetDocument and kept in IDDoc_num. Post then runs PostImport, which
' checks the screen and writes everything inside one database transaction. Import and document
' selection must therefore come before posting; the imported table and IDDoc_num are the state
' they share.
Imports MySql.Data.MySqlClient

''' <summary>
''' Import To Transaction: reads a collection file (client code, name, amount and reference in the
''' columns that Column Interface sets), matches each line to the client and its account register
''' under the chosen account, and posts one transaction: each line on its member account (Multi-
''' Entry side) and the total on the other account (Total Amount Entry side).
''' Lines whose client is not found are listed under New Clients; with Create Account they become
''' new clients (and accounts) when posting, otherwise posting stops. Names that differ from the
''' client file are listed under New Updates.
''' </summary>
Partial Class frmImportToTransaction2

    ''' <summary>
    ''' Holds the imported, not_found and new_updates tables built in the constructor. ImportFile
    ''' refills them and PostImport reads and updates them.
    ''' </summary>
    Private myDataSetImported As New DataSet
    Private myBindingSourceImported As New BindingSource
    Private myBindingSourceNotFound As New BindingSource
    Private myBindingSourceNewUpdates As New BindingSource
    ''' <summary>
    ''' Kept as a field and reused on every click. A form closed after ShowDialog is not disposed,
    ''' so it can be shown again.
    ''' </summary>
    Private fSelectStartingNumber As New frmSelectStartingNumber

    ''' <summary>
    ''' The chosen document's id. An empty value means none is chosen, and PostImport refuses to
    ''' post until it is set.
    ''' </summary>
    Private IDDoc_num As String = ""
    Private AddRight As Boolean = False

    Public Sub New()
        InitializeComponent()

        ' The column names here are the ones ImportFile, PostImport and the binding-source filters
        ' refer to, so renaming one means changing those strings too.
        Dim tImported As New DataTable("imported")
        tImported.Columns.Add("client_code", GetType(String))
        tImported.Columns.Add("account_name", GetType(String))
        tImported.Columns.Add("amount", GetType(Decimal))
        tImported.Columns.Add("reference", GetType(String))
        tImported.Columns.Add("not_found", GetType(Boolean))
        tImported.Columns.Add("idaccount_register", GetType(String))
        tImported.Columns.Add("idclient", GetType(String))
        myDataSetImported.Tables.Add(tImported)

        Dim tNotFound As New DataTable("not_found")
        tNotFound.Columns.Add("client_code", GetType(String))
        tNotFound.Columns.Add("last_name", GetType(String))
        tNotFound.Columns.Add("first_name", GetType(String))
        tNotFound.Columns.Add("middle_name", GetType(String))
        tNotFound.Columns.Add("account_name", GetType(String))
        tNotFound.Columns.Add("employee_id", GetType(String))
        myDataSetImported.Tables.Add(tNotFound)

        Dim tNewUpdates As New DataTable("new_updates")
        tNewUpdates.Columns.Add("client_code", GetType(String))
        tNewUpdates.Columns.Add("last_name", GetType(String))
        tNewUpdates.Columns.Add("first_name", GetType(String))
        tNewUpdates.Columns.Add("middle_name", GetType(String))
        tNewUpdates.Columns.Add("account_name", GetType(String))
        tNewUpdates.Columns.Add("group_area", GetType(String))
        tNewUpdates.Columns.Add("rank", GetType(String))
        myDataSetImported.Tables.Add(tNewUpdates)

        ' With AutoGenerateColumns off, the grids show only their designed columns, so each shown
        ' column needs a DataPropertyName matching a table column.
        For Each dgv As DataGridView In New DataGridView() {DataGridViewClientUnique, DataGridViewNotFound, DataGridViewNewUpdates}
            dgv.AutoGenerateColumns = False
            dgv.AllowUserToAddRows = False
            dgv.AllowUserToDeleteRows = False
            dgv.ReadOnly = True
        Next

        myBindingSourceImported.DataSource = myDataSetImported.Tables("imported")
        DataGridViewClientUnique.DataSource = myBindingSourceImported
        BindingNavigatorClientUnique.BindingSource = myBindingSourceImported

        myBindingSourceNotFound.DataSource = myDataSetImported.Tables("not_found")
        DataGridViewNotFound.DataSource = myBindingSourceNotFound
        BindingNavigatorNotFound.BindingSource = myBindingSourceNotFound

        myBindingSourceNewUpdates.DataSource = myDataSetImported.Tables("new_updates")
        DataGridViewNewUpdates.DataSource = myBindingSourceNewUpdates
        BindingNavigatorNewUpdates.BindingSource = myBindingSourceNewUpdates
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmImportToTransaction2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Posting later needs this right or admin status; btnPostInterest_Click exits silently
            ' without either.
            AddRight = GetAddRight(gsUserID, "TRANSACTION-JOURNAL VOUCHER")

            ' Member accounts (savings, share, ...) that the lines go to.
            FillCombo(cboAccountRegister, "SELECT idgl4, concat(gl4_code,' - ',gl4_name) AS gl4_name FROM gl4 " & _
                      "WHERE idproject=@idproject AND account='1' AND subsidiary='1' ORDER BY gl4_code", "idgl4", "gl4_name")
            ' Every account of the project for the total (cash, expense, ...).
            FillCombo(cboInterestExpense, "SELECT idgl4, concat(gl4_code,' - ',gl4_name) AS gl4_name FROM gl4 " & _
                      "WHERE idproject=@idproject ORDER BY gl4_code", "idgl4", "gl4_name")
            ' This query gets the @idproject parameter too, because FillCombo adds it to every
            ' command whether or not the SQL uses it.
            FillCombo(ComboBoxDocType, "SELECT iddoc_type, description FROM doc_type ORDER BY description", "iddoc_type", "description")
            ' FindStringExact returns -1 when the text is missing, and the selection is then left
            ' empty.
            Dim iJV As Integer = ComboBoxDocType.FindStringExact("JOURNAL VOUCHER")
            If iJV >= 0 Then ComboBoxDocType.SelectedIndex = iJV

            ' If CREDIT or DEBIT is not in the list, the index becomes -1, and PostImport rejects
            ' posting until both sides are chosen.
            ComboBoxMultiAccountEntry.SelectedIndex = ComboBoxMultiAccountEntry.FindStringExact("CREDIT")
            ComboBoxTotalAmountEntry.SelectedIndex = ComboBoxTotalAmountEntry.FindStringExact("DEBIT")
            RadioButtonLastName.Checked = True
            dtPostingDate.Value = GetServerDate()
            lblDocNumber.Text = ""
            TextBoxTotalAmount.Text = FormatNumber(0, 2)
            LabelStatus.Text = "Ready"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FillCombo(ByVal combo As ComboBox, ByVal sql As String, ByVal value_member As String, ByVal display_member As String)
        Dim cmd As New MySqlCommand(sql, myConn)
        Dim dt As New DataTable
        cmd.Parameters.AddWithValue("@idproject", ProjectID)
        Dim da As New MySqlDataAdapter(cmd)
        da.Fill(dt)
        combo.DataSource = dt
        combo.DisplayMember = display_member
        combo.ValueMember = value_member
        ' Setting DataSource selects the first row, so the selection is cleared afterwards; the
        ' checks elsewhere then see SelectedIndex -1 until the user picks.
        combo.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' Also fires when FillCombo clears the selection, which blanks the label.
    ''' </summary>
    Private Sub cboAccountRegister_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboAccountRegister.SelectedIndexChanged
        If cboAccountRegister.SelectedIndex >= 0 Then
            lblMode.Text = cboAccountRegister.Text
        Else
            lblMode.Text = ""
        End If
    End Sub

    Private Sub ButtonColumnInterface_Click(sender As Object, e As EventArgs) Handles ButtonColumnInterface.Click
        Dim frm As New frmBillingColumnInterface
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub ButtonAccountSetup_Click(sender As Object, e As EventArgs) Handles ButtonAccountSetup.Click
        Dim frm As New frmAccountSetup
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' The column (1 = A) that Column Interface saved under variable_name; default_column when
    ''' none is set.
    ''' </summary>
    Private Function ImportColumn(ByVal variable_name As String, ByVal default_column As Integer) As Integer
        Dim sValue As String = GetVariableValues(variable_name)
        ' Nothing, empty, non-numeric, zero or negative values all fall back to the default; for
        ' example, a stored "5" gives column E and "0" gives default_column.
        If sValue = Nothing OrElse Not IsNumeric(sValue) OrElse CInt(sValue) <= 0 Then Return default_column
        Return CInt(sValue)
    End Function

    ''' <summary>
    ''' Splits an account name into last, first and middle name: "Last, First Middle" when Last
    ''' Name first is chosen, else "First Middle Last".
    ''' </summary>
    Private Sub SplitName(ByVal account_name As String, ByRef last_name As String, ByRef first_name As String, ByRef middle_name As String)
        ' Outputs are reset first, so a blank name returns three empty strings.
        last_name = "" : first_name = "" : middle_name = ""
        Dim sName As String = Trim(account_name)
        If sName = "" Then Exit Sub
        ' In last-name mode, "Smith, John Paul Lee" gives last Smith, first "John Paul" and middle
        ' Lee. "Smith John Lee" without a comma splits at the first space: last Smith, first John,
        ' middle Lee.
        If RadioButtonLastName.Checked Then
            Dim iComma As Integer = sName.IndexOf(","c)
            Dim sRest As String
            If iComma >= 0 Then
                last_name = Trim(sName.Substring(0, iComma))
                sRest = Trim(sName.Substring(iComma + 1))
            Else
                ' The count of 2 keeps everything after the first word together as the rest.
                Dim parts() As String = sName.Split(New Char() {" "c}, 2, StringSplitOptions.RemoveEmptyEntries)
                last_name = parts(0)
                sRest = If(parts.Length > 1, parts(1), "")
            End If
            ' With two or more remaining words, the final one is taken as the middle name and the
            ' words before it as the first name; a single word is only a first name.
            Dim rest() As String = sRest.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            If rest.Length > 0 Then
                If rest.Length > 1 Then
                    middle_name = rest(rest.Length - 1)
                    first_name = String.Join(" ", rest, 0, rest.Length - 1)
                Else
                    first_name = rest(0)
                End If
            End If
        Else
            ' In first-name-first mode, "John Paul Lee Smith" gives last Smith, middle Lee and
            ' first "John Paul". Two words give first and last, and one word fills only the last
            ' name.
            Dim parts() As String = sName.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            last_name = parts(parts.Length - 1)
            If parts.Length > 2 Then
                middle_name = parts(parts.Length - 2)
                first_name = String.Join(" ", parts, 0, parts.Length - 2)
            ElseIf parts.Length = 2 Then
                first_name = parts(0)
            End If
        End If
    End Sub

    Private Sub ButtonImportCollection_Click(sender As Object, e As EventArgs) Handles ButtonImportCollection.Click
        ' ImportFile reads cboAccountRegister.SelectedValue without checking it, so the check is
        ' made here.
        If cboAccountRegister.SelectedIndex < 0 Then
            MsgBox("Select the account first.", MsgBoxStyle.Exclamation, Me.Text)
            cboAccountRegister.Focus()
            Exit Sub
        End If

        OpenFileDialog1.Title = "Import data"
        OpenFileDialog1.Filter = "CSV files (*.csv)|*.csv|Text files (*.txt)|*.txt|All files (*.*)|*.*"
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub

        Try
            Cursor = Cursors.WaitCursor
            ' An exception from ImportFile leaves the tables holding whatever lines were added
            ' before it.
            ImportFile(OpenFileDialog1.FileName)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Reads the collection file and fills the three lists. Returns the number of lines read.
    ''' </summary>
    Public Function ImportFile(ByVal file_name As String) As Integer
        Dim iCode As Integer = ImportColumn("import_client_code", 1)
        Dim iName As Integer = ImportColumn("import_account_name", 2)
        Dim iAmount As Integer = ImportColumn("import_amount", 3)
        ' The reference column has no setting of its own; it is one past the highest of the other
        ' three. With the defaults 1, 2 and 3 it is column 4, and if amount is set to column 6 it
        ' becomes column 7.
        Dim iReference As Integer = Math.Max(Math.Max(iCode, iName), iAmount) + 1
        Dim idgl4 As String = cboAccountRegister.SelectedValue.ToString

        Dim tImported As DataTable = myDataSetImported.Tables("imported")
        Dim tNotFound As DataTable = myDataSetImported.Tables("not_found")
        Dim tNewUpdates As DataTable = myDataSetImported.Tables("new_updates")
        ' Clearing all three tables makes a second import replace the first rather than add to it.
        tImported.Clear()
        tNotFound.Clear()
        tNewUpdates.Clear()

        Dim lines As New List(Of String())
        ' The whole file is read into memory before any database lookup, so the progress bar can
        ' use the full line count.
        Using parser As New Microsoft.VisualBasic.FileIO.TextFieldParser(file_name)
            parser.TextFieldType = FileIO.FieldType.Delimited
            ' A field ends at any of comma, tab or semicolon. Values containing one of them must
            ' be quoted, which HasFieldsEnclosedInQuotes allows.
            parser.SetDelimiters(",", vbTab, ";")
            parser.HasFieldsEnclosedInQuotes = True
            While Not parser.EndOfData
                Dim fields() As String = parser.ReadFields()
                If fields IsNot Nothing Then lines.Add(fields)
            End While
        End Using

        ' One command is reused for every line, with only @client_code changed. The joined group
        ' and rank columns are used only for the New Updates list.
        Dim cmdClient As New MySqlCommand("SELECT c.idclient, c.account_name, c.lastname, c.firstname, c.midname, g.group_area, r.rank " & _
                                          "FROM client c LEFT JOIN group_area g ON c.idgroup_area=g.idgroup_area LEFT JOIN rank r ON c.idrank=r.idrank " & _
                                          "WHERE c.idproject=@idproject AND c.client_code=@client_code", myConn)
        cmdClient.Parameters.AddWithValue("@idproject", ProjectID)
        cmdClient.Parameters.AddWithValue("@client_code", "")
        ' Finds the client's lowest-numbered open register under the chosen account. When
        ' @reference is empty, the OR makes the document-number test always true, so any open
        ' register matches.
        Dim cmdAccount As New MySqlCommand("SELECT a.idaccount_register FROM account_register a LEFT JOIN doc_num d ON a.iddoc_num=d.iddoc_num " & _
                                           "WHERE a.idproject=@idproject AND a.idclient=@idclient AND a.idgl4=@idgl4 AND a.closed='0' " & _
                                           "AND (@reference='' OR d.doc_num=@reference) ORDER BY a.idaccount_register LIMIT 1", myConn)
        cmdAccount.Parameters.AddWithValue("@idproject", ProjectID)
        cmdAccount.Parameters.AddWithValue("@idclient", "")
        cmdAccount.Parameters.AddWithValue("@idgl4", idgl4)
        cmdAccount.Parameters.AddWithValue("@reference", "")

        Dim dTotal As Decimal = 0
        ProgressBar1.Value = 0
        Try
            For i As Integer = 0 To lines.Count - 1
                Dim fields() As String = lines(i)
                Dim sCode As String = FieldAt(fields, iCode)
                Dim sName As String = FieldAt(fields, iName)
                ' Thousands separators are removed before the numeric test, so "1,250.50" becomes
                ' "1250.50".
                Dim sAmount As String = FieldAt(fields, iAmount).Replace(",", "")
                Dim sReference As String = FieldAt(fields, iReference)
                ' Header lines and lines without an amount are skipped.
                If sCode = "" OrElse Not IsNumeric(sAmount) Then Continue For

                Dim row As DataRow = tImported.NewRow
                row("client_code") = sCode
                row("account_name") = sName
                row("amount") = CDec(sAmount)
                row("reference") = sReference
                ' Starts as found; only the empty client lookup below sets it to True.
                row("not_found") = False

                Dim dtClient As New DataTable
                cmdClient.Parameters("@client_code").Value = sCode
                Dim daClient As New MySqlDataAdapter(cmdClient)
                daClient.Fill(dtClient)
                ' An unknown code is recorded in New Clients with its name split by the current
                ' name-order choice. That split is what CreateClient later inserts.
                If dtClient.Rows.Count = 0 Then
                    row("not_found") = True
                    Dim sLast As String = "", sFirst As String = "", sMiddle As String = ""
                    SplitName(sName, sLast, sFirst, sMiddle)
                    Dim nf As DataRow = tNotFound.NewRow
                    nf("client_code") = sCode
                    nf("last_name") = sLast
                    nf("first_name") = sFirst
                    nf("middle_name") = sMiddle
                    nf("account_name") = sName
                    ' When the copy option is ticked, the client code also becomes the employee
                    ' id.
                    nf("employee_id") = If(CheckBoxCopyCodeToEmpNum.Checked, sCode, "")
                    tNotFound.Rows.Add(nf)
                Else
                    Dim c As DataRow = dtClient.Rows(0)
                    row("idclient") = c("idclient").ToString
                    cmdAccount.Parameters("@idclient").Value = c("idclient").ToString
                    ' The file's reference narrows the register match only when Require Account
                    ' Reference is ticked.
                    cmdAccount.Parameters("@reference").Value = If(CheckBoxRequireAccountReference.Checked, sReference, "")
                    Dim oAccount As Object = cmdAccount.ExecuteScalar()
                    ' When no register matches, idaccount_register stays DBNull. PostImport counts
                    ' such rows with IS NULL and creates a register for them under Create Account.
                    If oAccount IsNot Nothing AndAlso Not IsDBNull(oAccount) Then
                        row("idaccount_register") = oAccount.ToString
                    End If
                    ' The comparison is trimmed and case-insensitive, so "SMITH JOHN" and "Smith
                    ' John " are treated as the same name, and a blank file name never lists a
                    ' change.
                    If sName <> "" AndAlso UCase(Trim(sName)) <> UCase(Trim(c("account_name").ToString)) Then
                        Dim nu As DataRow = tNewUpdates.NewRow
                        nu("client_code") = sCode
                        nu("last_name") = c("lastname").ToString
                        nu("first_name") = c("firstname").ToString
                        nu("middle_name") = c("midname").ToString
                        nu("account_name") = sName
                        nu("group_area") = c("group_area").ToString
                        nu("rank") = c("rank").ToString
                        tNewUpdates.Rows.Add(nu)
                    End If
                End If
                tImported.Rows.Add(row)
                ' Not-found lines count toward the total as well, since they are posted after
                ' their client is created.
                dTotal += CDec(sAmount)

                ' Percent of lines processed; for example, the 50th of 200 lines gives 25.
                ProgressBar1.Value = CInt(((i + 1) / lines.Count) * 100)
                LabelStatus.Text = "Importing " & (i + 1).ToString & " of " & lines.Count.ToString
                ' Lets the form repaint the progress and status during a long import.
                Application.DoEvents()
            Next
        Finally
            cmdClient.Dispose()
            cmdAccount.Dispose()
        End Try

        TextBoxTotalAmount.Text = FormatNumber(dTotal, 2)
        LabelStatus.Text = tImported.Rows.Count.ToString & " line(s) imported, " & tNotFound.Rows.Count.ToString & " client(s) not found."
        Return tImported.Rows.Count
    End Function

    ''' <summary>
    ''' Columns are 1-based, so column 1 is fields(0). A column beyond the line's field count
    ''' returns "", for example column 4 of a three-field line.
    ''' </summary>
    Private Function FieldAt(ByVal fields() As String, ByVal column As Integer) As String
        If column < 1 OrElse column > fields.Length Then Return ""
        ' Appending "" turns a Nothing field into an empty string before trimming.
        Return Trim(fields(column - 1) & "")
    End Function

    Private Sub CheckBoxNotFoundOnly_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxNotFoundOnly.CheckedChanged
        If CheckBoxNotFoundOnly.Checked Then
            ' The filter is applied to the binding source's view only; the imported table keeps
            ' all rows.
            myBindingSourceImported.Filter = "not_found = true"
        Else
            myBindingSourceImported.Filter = ""
        End If
    End Sub

    Private Sub TextBoxSearch_TextChanged(sender As Object, e As EventArgs) Handles TextBoxSearch.TextChanged
        If TextBoxSearch.Text.Trim = "" Then Exit Sub
        ' Find needs an exact match of the whole trimmed code and searches only the New Clients
        ' list.
        Dim i As Integer = myBindingSourceNotFound.Find("client_code", TextBoxSearch.Text.Trim)
        If i >= 0 Then myBindingSourceNotFound.Position = i
    End Sub

    Private Sub btnSelectDocument_Click(sender As Object, e As EventArgs) Handles btnSelectDocument.Click
        If ComboBoxDocType.SelectedIndex < 0 Then
            MsgBox("Select the document type first.", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        fSelectStartingNumber.iddoc_type_pass = ComboBoxDocType.SelectedValue.ToString
        If fSelectStartingNumber.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Appending "" turns a Nothing return into "", which PostImport treats as no document
            ' chosen.
            IDDoc_num = fSelectStartingNumber.iddoc_num_return & ""
            lblDocNumber.Text = fSelectStartingNumber.doc_num_return & ""
        End If
    End Sub

    ''' <summary>
    ''' The document to post under (an unused number of the chosen type).
    ''' </summary>
    Public Sub SetDocument(ByVal document_id As String, ByVal document_number As String)
        ' Sets the same state as the document dialog without showing it.
        IDDoc_num = document_id
        lblDocNumber.Text = document_number
    End Sub

    Private Sub btnPostInterest_Click(sender As Object, e As EventArgs) Handles btnPostInterest.Click
        ' Users who are neither admin nor holders of the journal-voucher add right get no message.
        If (gbAdminStatus Or AddRight) = False Then Exit Sub
        If MsgBox("Post the imported lines?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
        ' PostImport shows its own message for every failure, so only success is reported here.
        Dim sIdTran As String = PostImport()
        If sIdTran <> "" Then
            MsgBox("Posting successful.", MsgBoxStyle.Information, Me.Text)
        End If
    End Sub

    ''' <summary>
    ''' Posts the imported lines as one posted transaction. Returns its idtran, or "" when a check
    ''' fails (the reason is shown) or the posting fails (nothing is saved then).
    ''' </summary>
    Public Function PostImport() As String
        Dim tImported As DataTable = myDataSetImported.Tables("imported")
        If tImported.Rows.Count = 0 Then
            MsgBox("Nothing to post. Import the data first.", MsgBoxStyle.Exclamation, Me.Text)
            Return ""
        End If
        If cboAccountRegister.SelectedIndex < 0 OrElse cboInterestExpense.SelectedIndex < 0 Then
            MsgBox("Select the accounts first.", MsgBoxStyle.Exclamation, Me.Text)
            Return ""
        End If
        If ComboBoxDocType.SelectedIndex < 0 OrElse IDDoc_num = "" Then
            MsgBox("Select the document number first.", MsgBoxStyle.Exclamation, Me.Text)
            Return ""
        End If
        ' The two sides are compared by item text, so choosing CREDIT for both is rejected, as is
        ' an empty choice on either side.
        If ComboBoxMultiAccountEntry.SelectedIndex < 0 OrElse ComboBoxTotalAmountEntry.SelectedIndex < 0 OrElse _
           CStr(ComboBoxMultiAccountEntry.SelectedItem) = CStr(ComboBoxTotalAmountEntry.SelectedItem) Then
            MsgBox("Multi-Entry and Total Amount Entry must be on opposite sides.", MsgBoxStyle.Exclamation, Me.Text)
            Return ""
        End If
        ' A count above zero blocks posting unless Create Account is ticked. Ticked, these rows
        ' get a client and a register inside the transaction.
        Dim iNotFound As Integer = tImported.Select("not_found = true").Length
        If iNotFound > 0 AndAlso Not CheckBoxCreateAccount.Checked Then
            MsgBox(iNotFound.ToString & " client(s) not found." & vbCrLf & "Add them first, or check Create Account.", MsgBoxStyle.Exclamation, Me.Text)
            Return ""
        End If
        ' Found clients with no matching open register block posting the same way. Not-found rows
        ' also have no register, but they are already caught by the check above.
        If Not CheckBoxCreateAccount.Checked AndAlso tImported.Select("idaccount_register IS NULL").Length > 0 Then
            MsgBox("Some clients have no account under " & cboAccountRegister.Text & "." & vbCrLf & "Check Create Account to create them.", MsgBoxStyle.Exclamation, Me.Text)
            Return ""
        End If

        Dim idgl4 As String = cboAccountRegister.SelectedValue.ToString
        Dim idgl4_total As String = cboInterestExpense.SelectedValue.ToString
        ' Lines go on the chosen Multi-Entry side and the total on the opposite side. For example,
        ' lines of 100 and 250 as credits produce a 350 debit on the total account.
        Dim bLineCredit As Boolean = (CStr(ComboBoxMultiAccountEntry.SelectedItem) = "CREDIT")
        Dim sDocDate As String = Format(dtPostingDate.Value, "yyyy-MM-dd")
        Dim tNotFound As DataTable = myDataSetImported.Tables("not_found")

        Dim trans As MySqlTransaction = Nothing
        Dim cmd As New MySqlCommand
        Try
            Cursor = Cursors.WaitCursor
            ' The transaction needs an open connection, so it is opened here when it is not
            ' already.
            If myConn.State <> ConnectionState.Open Then myConn.Open()
            trans = myConn.BeginTransaction()
            cmd.Connection = myConn
            cmd.Transaction = trans

            ' The header is inserted first because every detail row needs its idtran.
            cmd.CommandText = "INSERT INTO tran SET idproject=@idproject, iddoc_type=@iddoc_type, iddoc_num=@iddoc_num, doc_date=@doc_date, " & _
                              "posted='1', cancelled='0', idusers=@idusers, date_created=now(), last_update=now()"
            cmd.Parameters.AddWithValue("@idproject", ProjectID)
            cmd.Parameters.AddWithValue("@iddoc_type", ComboBoxDocType.SelectedValue.ToString)
            cmd.Parameters.AddWithValue("@iddoc_num", IDDoc_num)
            cmd.Parameters.AddWithValue("@doc_date", sDocDate)
            cmd.Parameters.AddWithValue("@idusers", gsUserID)
            cmd.ExecuteNonQuery()
            ' LastInsertedId is the auto-increment id of the insert just run on this command.
            Dim idtran As String = cmd.LastInsertedId.ToString

            Dim dTotal As Decimal = 0
            For Each row As DataRow In tImported.Rows
                Dim idclient As String = row("idclient").ToString
                If CBool(row("not_found")) Then
                    ' CreateClient runs on the same command and therefore inside the same
                    ' transaction, so a later failure rolls the new client back too.
                    idclient = CreateClient(cmd, row("client_code").ToString, tNotFound)
                    row("idclient") = idclient
                    row("not_found") = False
                End If
                Dim idaccount_register As String = row("idaccount_register").ToString
                ' No matching register was found at import, or the client was just created, so a
                ' new register is opened under the chosen account and document.
                If idaccount_register = "" Then
                    ' Each insert reuses one command, and CreateClient changes its text and
                    ' parameters, so parameters are cleared before every new statement.
                    cmd.Parameters.Clear()
                    cmd.CommandText = "INSERT INTO account_register SET idproject=@idproject, iddoc_num=@iddoc_num, doc_date=@doc_date, idgl4=@idgl4, " & _
                                      "idclient=@idclient, idusers=@idusers, idmodepayment=4, posted='1', date_created=now(), last_update=now()"
                    cmd.Parameters.AddWithValue("@idproject", ProjectID)
                    cmd.Parameters.AddWithValue("@iddoc_num", IDDoc_num)
                    cmd.Parameters.AddWithValue("@doc_date", sDocDate)
                    cmd.Parameters.AddWithValue("@idgl4", idgl4)
                    cmd.Parameters.AddWithValue("@idclient", idclient)
                    cmd.Parameters.AddWithValue("@idusers", gsUserID)
                    cmd.ExecuteNonQuery()
                    idaccount_register = cmd.LastInsertedId.ToString
                    row("idaccount_register") = idaccount_register
                End If

                Dim dAmount As Decimal = CDec(row("amount"))
                cmd.Parameters.Clear()
                cmd.CommandText = "INSERT INTO trandet SET idtran=@idtran, idgl4=@idgl4, idclient=@idclient, debit=@debit, credit=@credit, check_in='0'"
                cmd.Parameters.AddWithValue("@idtran", idtran)
                cmd.Parameters.AddWithValue("@idgl4", idgl4)
                cmd.Parameters.AddWithValue("@idclient", idclient)
                ' Exactly one of debit and credit carries the amount; the other is zero.
                cmd.Parameters.AddWithValue("@debit", If(bLineCredit, 0D, dAmount))
                cmd.Parameters.AddWithValue("@credit", If(bLineCredit, dAmount, 0D))
                cmd.ExecuteNonQuery()
                Dim idtrandet As String = cmd.LastInsertedId.ToString

                cmd.Parameters.Clear()
                ' Links the detail line to the client's register by the id just returned.
                cmd.CommandText = "INSERT INTO trandet_account SET idtrandet=@idtrandet, idaccount_register=@idaccount_register"
                cmd.Parameters.AddWithValue("@idtrandet", idtrandet)
                cmd.Parameters.AddWithValue("@idaccount_register", idaccount_register)
                cmd.ExecuteNonQuery()
                dTotal += dAmount
            Next

            cmd.Parameters.Clear()
            ' The balancing line has no client and carries the sum of all line amounts, so the
            ' transaction's debits equal its credits.
            cmd.CommandText = "INSERT INTO trandet SET idtran=@idtran, idgl4=@idgl4, debit=@debit, credit=@credit, check_in='0'"
            cmd.Parameters.AddWithValue("@idtran", idtran)
            cmd.Parameters.AddWithValue("@idgl4", idgl4_total)
            cmd.Parameters.AddWithValue("@debit", If(bLineCredit, dTotal, 0D))
            cmd.Parameters.AddWithValue("@credit", If(bLineCredit, 0D, dTotal))
            cmd.ExecuteNonQuery()

            cmd.Parameters.Clear()
            ' The document number is marked used inside the same transaction, so it is used only
            ' if the whole posting commits.
            cmd.CommandText = "UPDATE doc_num SET used='1' WHERE iddoc_num=@iddoc_num"
            cmd.Parameters.AddWithValue("@iddoc_num", IDDoc_num)
            cmd.ExecuteNonQuery()

            trans.Commit()
            ' Clearing the reference means an exception after the commit, such as one from the
            ' audit trail, reaches the Catch without a rollback being attempted.
            trans = Nothing
            ' The imported table is kept, but IDDoc_num is cleared below, so posting again
            ' requires a new document number first.
            tNotFound.Clear()
            Add_Audit_Trail("POST", "IMPORT TO TRANSACTION", lblDocNumber.Text & " " & FormatNumber(dTotal, 2))
            IDDoc_num = ""
            lblDocNumber.Text = ""
            Return idtran
        Catch ex As Exception
            ' Undoes every insert made since BeginTransaction, including any clients and registers
            ' created.
            If trans IsNot Nothing Then trans.Rollback()
            MsgBox(ex.Message)
            Return ""
        Finally
            cmd.Dispose()
            Cursor = Cursors.Default
        End Try
    End Function

    ''' <summary>
    ''' Adds the not-found client with the names of the New Clients list (Create Account).
    ''' </summary>
    Private Function CreateClient(ByVal cmd As MySqlCommand, ByVal client_code As String, ByVal tNotFound As DataTable) As String
        Dim sLast As String = "", sFirst As String = "", sMiddle As String = "", sName As String = "", sEmp As String = ""
        ' The first New Clients row with the same code supplies the names. If none matches, the
        ' client is inserted with blank names and employee id.
        For Each nf As DataRow In tNotFound.Rows
            If nf("client_code").ToString = client_code Then
                sLast = nf("last_name").ToString
                sFirst = nf("first_name").ToString
                sMiddle = nf("middle_name").ToString
                sName = nf("account_name").ToString
                sEmp = nf("employee_id").ToString
                Exit For
            End If
        Next
        cmd.Parameters.Clear()
        cmd.CommandText = "INSERT INTO client SET idproject=@idproject, client_code=@client_code, account_name=@account_name, lastname=@lastname, " & _
                          "firstname=@firstname, midname=@midname, employee_id=@employee_id, date_created=now(), idusers=@idusers"
        cmd.Parameters.AddWithValue("@idproject", ProjectID)
        cmd.Parameters.AddWithValue("@client_code", client_code)
        cmd.Parameters.AddWithValue("@account_name", sName)
        cmd.Parameters.AddWithValue("@lastname", sLast)
        cmd.Parameters.AddWithValue("@firstname", sFirst)
        cmd.Parameters.AddWithValue("@midname", sMiddle)
        cmd.Parameters.AddWithValue("@employee_id", sEmp)
        cmd.Parameters.AddWithValue("@idusers", gsUserID)
        ' Runs in the caller's transaction because the command carries it.
        cmd.ExecuteNonQuery()
        Return cmd.LastInsertedId.ToString
    End Function

End Class
