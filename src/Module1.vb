' Shared data-access and helper routines for a MySQL-backed accounting and lending application.
' Most functions build a parameterised command on the shared connection myConn, fill a throwaway
' DataTable or read a scalar, and return one value or a small record. The query routines, except
' SelectRows, catch their own errors, show a message box and return their default result (empty
' string, Nothing, 0 or False), so a caller cannot tell a failed query from a missing row.
' Module-level fields hold session state that these routines set and read, such as the logged-in
' user (GetUserInfo), the working date and date-permission flags (Get_SystemDate, read by
' DateValidation) and the trial state. The installation helpers work together: GetComputerID
' derives a machine id, UpdateInstallationTable registers it, Activate_Trial writes an encrypted
' activation and GetValidDate decrypts it with the same key recipe, while CheckNegativeBalance
' combines the account and loan balance queries before posting.
Imports MySql.Data.MySqlClient

Module Module1
    Public gsValidDate_MemberLedger As Date
    Public gsPortNumber As String = ""
    Public gsRootPassword As String = ""
    Public gsPw As String = "PASSWORD_PLACEHOLDER"
    ''' <summary>
    ''' Working date loaded from sys_variable system_date by Get_SystemDate. It keeps its previous
    ''' value when that variable is missing or empty, and DateValidation treats the unset value
    ''' (Nothing, which for Date is Date.MinValue) as having no system date.
    ''' </summary>
    Public gsSystemDate As Date
    ''' <summary>
    ''' Set by GetUserInfo from users.admin, or set to True for the built-in system login. A later
    ''' failed login does not reset it.
    ''' </summary>
    Public gbAdminStatus As Boolean = False
    Public gsUser As String = ""
    Public gsUserLogin As String = ""
    ''' <summary>
    ''' Set together with gsUser, gsUserInitial and gsUserLogin, but only on a successful
    ''' GetUserInfo. Get_Collector and Get_CollectorChange look the current user up by this id, and
    ''' GetUsersInstance counts server sessions by gsUserLogin.
    ''' </summary>
    Public gsUserID As String = ""
    Public gsUserInitial As String = ""
    ''' <summary>
    ''' The queries in this module write the schema name directly into their SQL text wherever they
    ''' name a schema, so changing this field does not redirect them.
    ''' </summary>
    Public gsDatabase As String = "pellebexdb"
    ''' <summary>
    ''' Shared connection used by every query in this module except the installation lookup in
    ''' UpdateInstallationTable_MemberLedger. DataAdapter.Fill opens a closed connection for the
    ''' call and closes it again afterwards, but ExecuteNonQuery and ExecuteScalar need it to be
    ''' open already.
    ''' </summary>
    Public myConn As New MySqlConnection()
    ''' <summary>
    ''' Current project id. GetForwardDate, GetCashOnHand, GetRevolvingFund, GetAdminFee and
    ''' Get_AccountRegister use it to filter by idproject.
    ''' </summary>
    Public ProjectID As String = "1"
    Public gsProjectName As String = ""
    Public gsCompanyName As String = ""
    Public gsComputerID As String = ""
    Public gsComputerName As String = ""
    ''' <summary>
    ''' Product code matched against installation.product_code by UpdateInstallationTable.
    ''' GetValidDate and GetValidDate_4390 take their own parameter of the same name, which hides
    ''' this field inside those functions.
    ''' </summary>
    Public gsProductCode As String = "SL4500"
    ''' <summary>
    ''' FormatDateTime returns text, and the assignment converts that text back to Date, so the
    ''' field holds a date with no time part.
    ''' </summary>
    Public gsValidDate As Date = FormatDateTime(CDate("2010-08-31"), DateFormat.ShortDate)
    Public gsProductName As String = ""
    Public gsProductName_V4Alert As String = ""
    ''' <summary>
    ''' UpdateInstallationTable writes this name when it finds an existing installation row, but
    ''' writes gsProductName when it inserts a new one.
    ''' </summary>
    Public gsProductName_withdate As String = ""
    Public gsSubscription_Plan As String = "B"      'A = PRIRIBEX only, B = PRIRIBEX allows member ledger, default = B

    ''' <summary>
    ''' Product code and name used by UpdateInstallationTable_MemberLedger, whose installation row
    ''' is kept apart from the main product's row by its product_code.
    ''' </summary>
    Public gsProductCode_MemberLedger As String = "ML1000"
    Public gsProductName_MemberLedger As String = "Member Ledger Printing 1.0"
    Public gsBackupLocation As String = "C:\BACKUP_CITRUS"
    Public gsUserPassword As String = ""
    Public gsPWBk As String = "**********"
    Public gTheme As String = "Default"  ' default for office 2007

    ''' <summary>
    ''' Activate_Trial does nothing unless this is True. Set_FreeTrial_To_Upgrade clears it, but
    ''' only after its update succeeds.
    ''' </summary>
    Public gbTrial As Boolean = True
    Public gbInitial_Mode As Boolean = False

    Public gcSelectionBackColor As Color = Color.SteelBlue
    Public gcSelectionForeColor As Color = Color.Black

    Public gCheckSearch As String = ""  ' check search column

    ''' <summary>
    ''' Date-permission flags read by DateValidation. Get_SystemDate overwrites each flag only when
    ''' its sys_variable entry exists and is not empty; otherwise the current value stays.
    ''' </summary>
    Public bAllowPastPeriodDate As Boolean = False
    Public bAllowFutureDate As Boolean = False
    Public bAllowUsersToChangeDate As Boolean = False

    'GET for online use
    Function GetCustomerInfo(ByVal variable_name) As String
        ' Looks up one sys_variable value by name and returns it as text. It returns "" when no
        ' row matches, when the value is NULL (DBNull.ToString gives "") or when the query fails.
        ' If the name occurs more than once, only the first row is read. The parameter is untyped,
        ' and appending & "" turns Nothing into an empty string before it is bound.
        Dim selected_info As String = ""
        Dim dtb1 As DataTable = New DataTable
        Dim dad1 As MySqlDataAdapter = New MySqlDataAdapter
        Dim dcmd1 As MySqlCommand = New MySqlCommand
        Try
            dcmd1.Connection = myConn
            dcmd1.CommandText = "SELECT variable_values FROM pellebexdb.sys_variable WHERE variable_name=@variable_name"
            dcmd1.Parameters.AddWithValue("@variable_name", variable_name & "")
            dtb1.Clear()
            dad1.SelectCommand = dcmd1
            dad1.Fill(dtb1)
            With dtb1
                If .Rows.Count > 0 Then
                    selected_info = (.Rows(0).Item("variable_values").ToString)
                End If

            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dtb1.Dispose()
            dad1.Dispose()
            dcmd1.Dispose()
        End Try

        Return selected_info
    End Function


    'Edited for free trial
    Function GetFreeTrial(ByVal variable_name) As Boolean
        ' Returns True only when the named sys_variable row exists and its value is empty or NULL.
        ' A missing row, any non-empty value or a query error all give False.
        ' Set_FreeTrial_To_Upgrade writes '1' to the 'pw' entry, so a check on that name returns
        ' False after it runs.
        Dim proceed As Boolean = False
        Dim dtb1 As DataTable = New DataTable
        Dim dad1 As MySqlDataAdapter = New MySqlDataAdapter
        Dim dcmd1 As MySqlCommand = New MySqlCommand
        Try
            Dim selected_info As String = ""
            dcmd1.Connection = myConn
            dcmd1.CommandText = "SELECT variable_values FROM pellebexdb.sys_variable WHERE variable_name=@variable_name"
            dcmd1.Parameters.AddWithValue("@variable_name", variable_name & "")
            dtb1.Clear()
            dad1.SelectCommand = dcmd1
            dad1.Fill(dtb1)
            With dtb1
                If .Rows.Count > 0 Then
                    selected_info = ""
                    selected_info = (.Rows(0).Item("variable_values").ToString & "")
                    If selected_info = "" Then
                        proceed = True
                    End If
                End If

            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dtb1.Dispose()
            dad1.Dispose()
            dcmd1.Dispose()
        End Try

        Return proceed
    End Function

    'Checks the client_limit
    'If 50, the insertion of new client will not pass through
    'Added: 2011-04-09
    Function CheckClient_LimitExceed() As Boolean
        ' Counts every row in client, with no project filter, and returns True once the count
        ' reaches 50. With 49 clients the result is False; with 50 it is True. A query error also
        ' gives False, the same result as being under the limit.
        Dim ret As Boolean = False
        Dim dtb1 As DataTable = New DataTable
        Dim dad1 As MySqlDataAdapter = New MySqlDataAdapter
        Dim dcmd1 As MySqlCommand = New MySqlCommand
        Try
            Dim client_rows As Integer = 0
            dcmd1.Connection = myConn
            dcmd1.CommandText = "SELECT count(*) as client_limit FROM client"
            dtb1.Clear()
            dad1.SelectCommand = dcmd1
            dad1.Fill(dtb1)
            With dtb1
                If .Rows.Count > 0 Then
                    client_rows = 0
                    client_rows = CInt((.Rows(0).Item("client_limit").ToString))
                    If client_rows >= 50 Then
                        ret = True
                    End If
                End If

            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dtb1.Dispose()
            dad1.Dispose()
            dcmd1.Dispose()
        End Try

        Return ret
    End Function


    ''' <summary>
    ''' Reads the whole sys_variable table once and copies four known entries into a COMPANY_INFO.
    ''' Other names are ignored, and if a name occurs twice the later row wins. Absent address
    ''' entries leave their fields Nothing. The assignment to the function name before Try gives the
    ''' error path a defined result, because the Catch block returns nothing itself.
    ''' </summary>
    Function GetCompanyInfo() As COMPANY_INFO
        Dim dtb1 As DataTable = New DataTable
        Dim dad1 As MySqlDataAdapter = New MySqlDataAdapter
        Dim dcmd1 As MySqlCommand = New MySqlCommand
        Dim CoInfo As COMPANY_INFO
        CoInfo.address_street = Nothing
        CoInfo.address_town = Nothing
        CoInfo.address_city = Nothing
        GetCompanyInfo = CoInfo
        Try
            dcmd1.Connection = myConn
            dcmd1.CommandText = "SELECT variable_name,variable_values FROM pellebexdb.sys_variable"
            dtb1.Clear()
            dad1.SelectCommand = dcmd1
            dad1.Fill(dtb1)
            With dtb1
                If .Rows.Count > 0 Then
                    Dim row As DataRow
                    Dim sVariableName As String = Nothing
                    For Each row In dtb1.Rows
                        sVariableName = Nothing
                        sVariableName = row("variable_name").ToString
                        Select Case sVariableName
                            Case "company_name"
                                CoInfo.company_name = row("variable_values").ToString
                            Case "company_address1"
                                CoInfo.address_street = row("variable_values").ToString
                            Case "company_address2"
                                CoInfo.address_town = row("variable_values").ToString
                            Case "company_address3"
                                CoInfo.address_city = row("variable_values").ToString
                        End Select
                    Next
                End If
                GetCompanyInfo = CoInfo
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dtb1.Dispose()
            dad1.Dispose()
            dcmd1.Dispose()
        End Try
    End Function


    ''' <summary>
    ''' Derives a short machine id on the server: MySQL AES_ENCRYPT of the combined text with a
    ''' fixed key, then HEX of the result, then its last 10 hex characters. With a fixed key the
    ''' same input yields the same id, which lets it be matched against installation rows on later
    ''' runs. The SELECT reads from project with LIMIT 1 only to produce a single row, so an empty
    ''' project table yields "" without an error.
    ''' </summary>
    Function GetComputerID(ByVal computer_name As String, ByVal OsInstallDate As String) As String
        Dim computerid As String = ""
        Dim dtb1 As DataTable = New DataTable
        Dim dad1 As MySqlDataAdapter = New MySqlDataAdapter
        Dim dcmd1 As MySqlCommand = New MySqlCommand

        ' The OS install date goes in front of the computer name, so two machines with the same
        ' name but different installs get different ids. The order matters: swapping the two parts
        ' would change every id.
        computer_name = OsInstallDate & computer_name
        Try

            dcmd1.Connection = myConn

            'Encrypt
            dcmd1.CommandText = "SELECT RIGHT(HEX(AES_ENCRYPT(@computer_name,'ENCRYPTION_KEY_PLACEHOLDER')),10) as computerid from project limit 1"
            dcmd1.Parameters.AddWithValue("@computer_name", computer_name)
            dad1.SelectCommand = dcmd1
            dad1.Fill(dtb1)

            With dtb1
                If .Rows.Count > 0 Then
                    computerid = .Rows(0)("computerid").ToString()
                End If
            End With


        Catch ex As Exception
            MsgBox(ErrorDisplay(ex.Message), MsgBoxStyle.Exclamation, "Error Message")
        Finally
            dtb1.Dispose()
            dad1.Dispose()
            dcmd1.Dispose()
        End Try

        Return computerid
    End Function

    Function GetValidDate(ByVal client_code, ByVal gsProductCode, ByVal computerid, ByVal computer_name) As String
        Dim sDate As String = ""
        Dim dtb1 As DataTable = New DataTable
        Dim dad1 As MySqlDataAdapter = New MySqlDataAdapter
        Dim dcmd1 As MySqlCommand = New MySqlCommand
        Dim userspassword As String = "ENCRYPTION_KEY_PLACEHOLDER"
        Dim bFound As Boolean = False
        Try
            Dim activation_code As String
            dcmd1.Connection = myConn
            dcmd1.CommandText = "SELECT activation FROM installation WHERE computerid=@computerid " & _
                                                                            "AND computer_name=@computer_name " & _
                                                                            "AND product_code=@product_code"
            dcmd1.Parameters.AddWithValue("@computerid", computerid & "")
            dcmd1.Parameters.AddWithValue("@computer_name", computer_name & "")
            dcmd1.Parameters.AddWithValue("@product_code", gsProductCode & "")
            dtb1.Clear()
            dad1.SelectCommand = dcmd1
            dad1.Fill(dtb1)

            With dtb1
                If .Rows.Count > 0 Then
                    activation_code = ""
                    activation_code = .Rows(0).Item("activation").ToString
                    If activation_code <> "" Then
                        bFound = True
                    End If

                End If
            End With
            ' The decrypt runs only when an activation is stored, so an unregistered or
            ' unactivated computer returns "" without a second query.
            If bFound Then
                dcmd1.CommandText = "SELECT AES_DECRYPT(UNHEX(activation),@key) AS validdate FROM installation " & _
                                                                            "WHERE computerid=@computerid " & _
                                                                            "AND computer_name=@computer_name " & _
                                                                            "AND product_code=@product_code"
                dcmd1.Parameters.AddWithValue("@key", client_code & gsProductCode & computerid & userspassword)
                dtb1.Clear()
                dad1.SelectCommand = dcmd1
                dad1.Fill(dtb1)

                With dtb1
                    If .Rows.Count > 0 Then
                        ' AES_DECRYPT returns binary data, which arrives as a Byte array, and
                        ' ASCII decoding covers the digits and dashes Activate_Trial encrypts. A
                        ' wrong key makes AES_DECRYPT return NULL; the cast to Byte() then throws,
                        ' and the result is "" after the message box.
                        sDate = System.Text.ASCIIEncoding.ASCII.GetString(CType(.Rows(0).Item("validdate"), Byte()))
                    End If

                End With

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dtb1.Dispose()
            dad1.Dispose()
            dcmd1.Dispose()
        End Try

        Return sDate
    End Function
    ''' <summary>
    ''' Runs the same two queries, key recipe and result format as GetValidDate, so both return the
    ''' same value for the same arguments.
    ''' </summary>
    Function GetValidDate_4390(ByVal client_code, ByVal gsProductCode, ByVal computerid, ByVal computer_name) As String
        Dim sDate As String = ""
        Dim dtb1 As DataTable = New DataTable
        Dim dad1 As MySqlDataAdapter = New MySqlDataAdapter
        Dim dcmd1 As MySqlCommand = New MySqlCommand
        Dim userspassword As String = "ENCRYPTION_KEY_PLACEHOLDER"
        Dim bFound As Boolean = False
        Try
            Dim activation_code As String
            dcmd1.Connection = myConn
            dcmd1.CommandText = "SELECT activation FROM installation WHERE computerid=@computerid " & _
                                                                            "AND computer_name=@computer_name " & _
                                                                            "AND product_code=@product_code"
            dcmd1.Parameters.AddWithValue("@computerid", computerid & "")
            dcmd1.Parameters.AddWithValue("@computer_name", computer_name & "")
            dcmd1.Parameters.AddWithValue("@product_code", gsProductCode & "")
            dtb1.Clear()
            dad1.SelectCommand = dcmd1
            dad1.Fill(dtb1)

            With dtb1
                If .Rows.Count > 0 Then
                    activation_code = ""
                    activation_code = .Rows(0).Item("activation").ToString
                    If activation_code <> "" Then
                        bFound = True
                    End If

                End If
            End With
            If bFound Then
                dcmd1.CommandText = "SELECT AES_DECRYPT(UNHEX(activation),@key) AS validdate FROM installation " & _
                                                                            "WHERE computerid=@computerid " & _
                                                                            "AND computer_name=@computer_name " & _
                                                                            "AND product_code=@product_code"
                dcmd1.Parameters.AddWithValue("@key", client_code & gsProductCode & computerid & userspassword)
                dtb1.Clear()
                dad1.SelectCommand = dcmd1
                dad1.Fill(dtb1)

                With dtb1
                    If .Rows.Count > 0 Then
                        sDate = System.Text.ASCIIEncoding.ASCII.GetString(CType(.Rows(0).Item("validdate"), Byte()))
                    End If

                End With

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dtb1.Dispose()
            dad1.Dispose()
            dcmd1.Dispose()
        End Try

        Return sDate
    End Function

    ''' <summary>
    ''' On success it fills gsUser, gsUserID, gsUserInitial, gbAdminStatus and gsUserLogin and
    ''' returns True. A missing, closed or blocked user returns False and leaves those fields as
    ''' they were. Only the first matching row is used.
    ''' </summary>
    Function GetUserInfo(ByVal user_login) As Boolean
        Dim ret As Boolean = False
        Dim dtb1 As DataTable = New DataTable
        Dim dad1 As MySqlDataAdapter = New MySqlDataAdapter
        Dim dcmd1 As MySqlCommand = New MySqlCommand
        Try
            ' The built-in system login is accepted without a database lookup and gets user id "0"
            ' and admin rights; it never reaches the closed/blocked check. A Return inside Try
            ' still runs the Finally block.
            If user_login = "citrussystem" Then
                gsUser = "SYSTEM"
                gsUserID = "0"
                gsUserInitial = "SYS"
                gbAdminStatus = True
                gsUserLogin = user_login
                ret = True

                Return ret
            End If
            dcmd1.Connection = myConn
            dcmd1.CommandText = "SELECT idusers, user_name, admin, closed, blocked, initial FROM users WHERE user_login=@user_login"
            dcmd1.Parameters.AddWithValue("@user_login", user_login & "")
            dtb1.Clear()
            dad1.SelectCommand = dcmd1
            dad1.Fill(dtb1)
            With dtb1
                If .Rows.Count > 0 Then
                    Dim bClosed As Boolean
                    Dim bBlocked As Boolean
                    ' closed and blocked are converted straight to Boolean. A NULL in either
                    ' column throws, is caught, and the login fails after a message box.
                    bClosed = .Rows(0).Item("closed")
                    bBlocked = .Rows(0).Item("blocked")
                    If Not (bClosed = True Or bBlocked = True) Then
                        gsUser = .Rows(0).Item("user_name").ToString
                        gsUserID = .Rows(0).Item("idusers").ToString
                        gsUserInitial = .Rows(0).Item("initial").ToString
                        ' The admin value becomes text and is then implicitly converted back to
                        ' Boolean. Numeric text such as "1" or "0" converts cleanly. Other text
                        ' throws after gsUser, gsUserID and gsUserInitial have already been
                        ' changed, and the function then returns False.
                        gbAdminStatus = .Rows(0).Item("admin").ToString
                        gsUserLogin = user_login
                        ret = True
                    End If
                End If

            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dtb1.Dispose()
            dad1.Dispose()
            dcmd1.Dispose()
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' Counts the distinct non-root server accounts that currently have sessions. GROUP BY user
    ''' collapses several sessions of one login into one row, so the result is the number of
    ''' returned rows. MySQL lists other accounts' sessions in PROCESSLIST only when the connected
    ''' account has the PROCESS privilege, so the figure depends on the login myConn uses. Returns 0
    ''' when there are no rows or on error.
    ''' </summary>
    Function GetNumberUser() As Integer
        Dim ret As Integer = 0
        Dim dtb1 As DataTable = New DataTable
        Dim dad1 As MySqlDataAdapter = New MySqlDataAdapter
        Dim dcmd1 As MySqlCommand = New MySqlCommand
        Try
            dcmd1.Connection = myConn
            dcmd1.CommandText = "SELECT * FROM INFORMATION_SCHEMA.PROCESSLIST WHERE not(user = 'root') GROUP BY user"
            dtb1.Clear()
            dad1.SelectCommand = dcmd1
            dad1.Fill(dtb1)
            With dtb1
                If .Rows.Count > 0 Then
                    ret = .Rows.Count
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dtb1.Dispose()
            dad1.Dispose()
            dcmd1.Dispose()
        End Try

        Return ret
    End Function


    ''' <summary>
    ''' LAST_INSERT_ID() is tracked per server session. This returns the id from the most recent
    ''' insert on myConn only if that connection stays open between the insert and this call.
    ''' Get_LastInsertID and GetLastID run the same query.
    ''' </summary>
    Function GetLastInsertID() As String
        Dim nID As String = ""
        Dim dtb1 As DataTable = New DataTable
        Dim dad1 As MySqlDataAdapter = New MySqlDataAdapter
        Dim dcmd1 As MySqlCommand = New MySqlCommand
        Try
            dcmd1.Connection = myConn
            dcmd1.CommandText = "SELECT LAST_INSERT_ID() AS nID"
            dtb1.Clear()
            dad1.SelectCommand = dcmd1
            dad1.Fill(dtb1)
            With dtb1
                If .Rows.Count > 0 Then
                    nID = .Rows(0)("nID").ToString()
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dtb1.Dispose()
            dad1.Dispose()
            dcmd1.Dispose()
        End Try

        Return nID
    End Function

    ''' <summary>
    ''' Takes the date and time from the database server's Now(), not the local clock, so all
    ''' workstations on one server get the same time. On failure it returns Nothing, which for Date
    ''' is its minimum value.
    ''' </summary>
    Function GetServerDate() As Date
        Dim server_date As Date
        server_date = Nothing
        Dim dtb1 As DataTable = New DataTable
        Dim dad1 As MySqlDataAdapter = New MySqlDataAdapter
        Dim dcmd1 As MySqlCommand = New MySqlCommand
        Try
            dcmd1.Connection = myConn
            dcmd1.CommandText = "SELECT Now() AS server_date"
            dtb1.Clear()
            dad1.SelectCommand = dcmd1
            dad1.Fill(dtb1)
            With dtb1
                If .Rows.Count > 0 Then
                    server_date = .Rows(0)("server_date")
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dtb1.Dispose()
            dad1.Dispose()
            dcmd1.Dispose()
        End Try

        Return server_date
    End Function

    ''' <summary>
    ''' Returns the forward-balance date of the current project (ProjectID). A NULL column cannot be
    ''' assigned to a Date: it throws, is caught and gives Nothing, the same result as a missing
    ''' project row.
    ''' </summary>
    Function GetForwardDate() As Date
        Dim server_date As Date
        server_date = Nothing
        Dim dtb1 As DataTable = New DataTable
        Dim dad1 As MySqlDataAdapter = New MySqlDataAdapter
        Dim dcmd1 As MySqlCommand = New MySqlCommand
        Try
            dcmd1.Connection = myConn
            dcmd1.CommandText = "SELECT forward_balance_date FROM project WHERE idproject=@idproject"
            dcmd1.Parameters.AddWithValue("@idproject", ProjectID)
            dtb1.Clear()
            dad1.SelectCommand = dcmd1
            dad1.Fill(dtb1)
            With dtb1
                If .Rows.Count > 0 Then
                    server_date = .Rows(0)("forward_balance_date")
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dtb1.Dispose()
            dad1.Dispose()
            dcmd1.Dispose()
        End Try

        Return server_date
    End Function

    ''' <summary>
    ''' Unlike most lookups here, the not-found result is Nothing rather than "". The value is
    ''' assigned without ToString, so a NULL product_name fails its conversion and also ends as
    ''' Nothing after a message box.
    ''' </summary>
    Function GetProductName(ByVal productid As String) As String
        'method to lookup product name
        Dim strProductName As String = Nothing

        Dim dtb1 As DataTable = New DataTable
        Dim dad1 As MySqlDataAdapter = New MySqlDataAdapter
        Dim dcmd1 As MySqlCommand = New MySqlCommand

        Try
            dcmd1.Connection = myConn
            dcmd1.CommandText = "SELECT product_name FROM product WHERE idproduct=@idproduct"
            dcmd1.Parameters.AddWithValue("@idproduct", productid)
            dtb1.Clear()

            dad1.SelectCommand = dcmd1
            dad1.Fill(dtb1)
            With dtb1
                If .Rows.Count > 0 Then
                    strProductName = .Rows(0).Item("product_name")
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dtb1.Dispose()
            dad1.Dispose()
            dcmd1.Dispose()
        End Try

        Return strProductName

    End Function

    ''' <summary>
    ''' Also returns Nothing, not "", when no product has this code.
    ''' </summary>
    Function GetProductID(ByVal productcode As String) As String
        'method to lookup product id
        Dim strProductID As String = Nothing
        Dim dtb1 As DataTable = New DataTable
        Dim dad1 As MySqlDataAdapter = New MySqlDataAdapter
        Dim dcmd1 As MySqlCommand = New MySqlCommand

        Try
            dcmd1.Connection = myConn
            dcmd1.CommandText = "SELECT idproduct FROM product WHERE product_code=@product_code"
            dcmd1.Parameters.AddWithValue("@product_code", productcode)
            dtb1.Clear()

            dad1.SelectCommand = dcmd1
            dad1.Fill(dtb1)
            With dtb1
                If .Rows.Count > 0 Then
                    strProductID = .Rows(0)("idproduct").ToString
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dtb1.Dispose()
            dad1.Dispose()
            dcmd1.Dispose()
        End Try

        Return strProductID

    End Function

    Function Get_LastInsertID() As String
        Dim nID As String = ""
        Dim dtb1 As DataTable = New DataTable
        Dim dad1 As MySqlDataAdapter = New MySqlDataAdapter
        Dim dcmd1 As MySqlCommand = New MySqlCommand
        Try
            dcmd1.Connection = myConn
            dcmd1.CommandText = "SELECT LAST_INSERT_ID() AS nID"
            dtb1.Clear()
            dad1.SelectCommand = dcmd1
            dad1.Fill(dtb1)
            With dtb1
                If .Rows.Count > 0 Then
                    nID = .Rows(0)("nID").ToString()
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dtb1.Dispose()
            dad1.Dispose()
            dcmd1.Dispose()
        End Try

        Return nID
    End Function

    ''' <summary>
    ''' Maps a gl4 short_name to its idgl4; this is the same query as Get_IDGL4. Returns "" when no
    ''' account has that short name.
    ''' </summary>
    Function Get_LoanType(ByVal loan_type As String) As String
        Dim ret As String = ""
        Dim dtb1 As DataTable = New DataTable
        Dim dad1 As MySqlDataAdapter = New MySqlDataAdapter
        Dim dcmd1 As MySqlCommand = New MySqlCommand
        Try
            dcmd1.Connection = myConn
            dcmd1.CommandText = "SELECT idgl4 from gl4 WHERE short_name=@short_name"
            dcmd1.Parameters.AddWithValue("@short_name", loan_type)
            dtb1.Clear()
            dad1.SelectCommand = dcmd1
            dad1.Fill(dtb1)
            With dtb1
                If .Rows.Count > 0 Then
                    ret = .Rows(0)("idgl4").ToString()
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dtb1.Dispose()
            dad1.Dispose()
            dcmd1.Dispose()
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' Returns the idclient for a client code, or "" when there is none. If codes repeat, the first
    ''' row the server returns is used.
    ''' </summary>
    Function Get_IDClient(ByVal client_code As String) As String
        Dim nID As String = ""
        Dim dtb1 As DataTable = New DataTable
        Dim dad1 As MySqlDataAdapter = New MySqlDataAdapter
        Dim dcmd1 As MySqlCommand = New MySqlCommand
        Try
            dcmd1.Connection = myConn
            dcmd1.CommandText = "SELECT idclient from client WHERE client_code=@client_code"
            dcmd1.Parameters.AddWithValue("@client_code", client_code)
            dtb1.Clear()
            dad1.SelectCommand = dcmd1
            dad1.Fill(dtb1)
            With dtb1
                If .Rows.Count > 0 Then
                    nID = .Rows(0)("idclient").ToString()
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dtb1.Dispose()
            dad1.Dispose()
            dcmd1.Dispose()
        End Try

        Return nID
    End Function

    ''' <summary>
    ''' The match on account_name follows the server's comparison rules. If several clients share
    ''' the name, the first row returned is used and the others are ignored.
    ''' </summary>
    Function Get_IDClient_byName(ByVal account_name As String) As String
        Dim nID As String = ""
        Dim dtb1 As DataTable = New DataTable
        Dim dad1 As MySqlDataAdapter = New MySqlDataAdapter
        Dim dcmd1 As MySqlCommand = New MySqlCommand
        Try
            dcmd1.Connection = myConn
            dcmd1.CommandText = "SELECT idclient from client WHERE account_name=@account_name"
            dcmd1.Parameters.AddWithValue("@account_name", account_name)
            dtb1.Clear()
            dad1.SelectCommand = dcmd1
            dad1.Fill(dtb1)
            With dtb1
                If .Rows.Count > 0 Then
                    nID = .Rows(0)("idclient").ToString()
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dtb1.Dispose()
            dad1.Dispose()
            dcmd1.Dispose()
        End Try

        Return nID
    End Function

    ''' <summary>
    ''' Returns Nothing, not "", when the project id has no row.
    ''' </summary>
    Function GetProjectName(ByVal projectid As String) As String
        Dim strProjectName As String = Nothing
        Dim dtb1 As DataTable = New DataTable
        Dim dad1 As MySqlDataAdapter = New MySqlDataAdapter
        Dim dcmd1 As MySqlCommand = New MySqlCommand
        Try
            dcmd1.Connection = myConn
            dcmd1.CommandText = "SELECT project_name FROM project WHERE idproject=@idproject"
            dcmd1.Parameters.AddWithValue("@idproject", projectid)
            dtb1.Clear()
            dad1.SelectCommand = dcmd1
            dad1.Fill(dtb1)
            With dtb1
                If .Rows.Count > 0 Then
                    strProjectName = .Rows(0)("project_name").ToString()
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dtb1.Dispose()
            dad1.Dispose()
            dcmd1.Dispose()
        End Try

        Return strProjectName
    End Function

    ''' <summary>
    ''' Builds a new client code from the server clock, stores its encrypted form in sys_variable
    ''' client_code, then reads it back and returns the stored text. The raw value is the time as
    ''' hhmmss on a 12-hour clock, so 01:05:09 and 13:05:09 both give 010509, followed by the
    ''' yyyyMMdd date: 14 digits in all. The update uses ExecuteNonQuery, which needs myConn open.
    ''' If no client_code row exists, nothing is updated and "" comes back.
    ''' </summary>
    Function SetCustomerCode() As String
        Dim strTime As String
        Dim strDate As String
        Dim tempCustomer_code As String
        Dim nCustomer_code As String = ""
        Dim dtb1 As DataTable = New DataTable
        Dim dad1 As MySqlDataAdapter = New MySqlDataAdapter
        Dim dcmd1 As MySqlCommand = New MySqlCommand

        strDate = Format(GetServerDate(), "yyyyMMdd")
        strTime = Format(GetServerDate(), "hhmmss")

        tempCustomer_code = strTime & strDate

        Try

            dcmd1.Connection = myConn
            ' The digits go into the SQL text unquoted, so MySQL reads them as a number and a
            ' leading zero in the hour is dropped before encryption. As in GetComputerID, only the
            ' last 10 hex characters of the ciphertext are kept.
            dcmd1.CommandText = "UPDATE sys_variable set variable_values=RIGHT(HEX(AES_ENCRYPT(" & tempCustomer_code & ",'ENCRYPTION_KEY_PLACEHOLDER')),10) WHERE variable_name='client_code'"
            dcmd1.ExecuteNonQuery()

            dcmd1.CommandText = "SELECT variable_values from sys_variable WHERE variable_name='client_code'"
            dad1.SelectCommand = dcmd1
            dad1.Fill(dtb1)

            With dtb1
                If .Rows.Count > 0 Then
                    nCustomer_code = .Rows(0)("variable_values").ToString()
                End If
            End With


        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dtb1.Dispose()
            dad1.Dispose()
            dcmd1.Dispose()
        End Try

        Return nCustomer_code
    End Function

    ''' <summary>
    ''' Writes the company name into sys_variable company_name and returns what is stored
    ''' afterwards. A "" result means the row does not exist or the update failed. The update needs
    ''' myConn open.
    ''' </summary>
    Function Set_CompanyName(ByVal company_name As String) As String
        Dim result As String = ""
        Dim dtb1 As DataTable = New DataTable
        Dim dad1 As MySqlDataAdapter = New MySqlDataAdapter
        Dim dcmd1 As MySqlCommand = New MySqlCommand

        Try
            dcmd1.Connection = myConn
            dcmd1.CommandText = "UPDATE sys_variable set variable_values=@company_name WHERE variable_name='company_name'"
            dcmd1.Parameters.AddWithValue("@company_name", company_name)
            dcmd1.ExecuteNonQuery()

            dcmd1.CommandText = "SELECT variable_values from sys_variable WHERE variable_name='company_name'"
            dad1.SelectCommand = dcmd1
            dad1.Fill(dtb1)

            With dtb1
                If .Rows.Count > 0 Then
                    result = .Rows(0)("variable_values").ToString()
                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dtb1.Dispose()
            dad1.Dispose()
            dcmd1.Dispose()
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Uses the same write-then-read-back steps as Set_CompanyName, for the email entry.
    ''' </summary>
    Function Set_Email(ByVal email As String) As String
        Dim result As String = ""
        Dim dtb1 As DataTable = New DataTable
        Dim dad1 As MySqlDataAdapter = New MySqlDataAdapter
        Dim dcmd1 As MySqlCommand = New MySqlCommand

        Try
            dcmd1.Connection = myConn
            dcmd1.CommandText = "UPDATE sys_variable set variable_values=@email WHERE variable_name='email'"
            dcmd1.Parameters.AddWithValue("@email", email)
            dcmd1.ExecuteNonQuery()

            dcmd1.CommandText = "SELECT variable_values from sys_variable WHERE variable_name='email'"
            dad1.SelectCommand = dcmd1
            dad1.Fill(dtb1)

            With dtb1
                If .Rows.Count > 0 Then
                    result = .Rows(0)("variable_values").ToString()
                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dtb1.Dispose()
            dad1.Dispose()
            dcmd1.Dispose()
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Returns True whenever the update runs without an exception, even if no row has that
    ''' variable_name and nothing changed. A missing variable is never inserted.
    ''' </summary>
    Function Set_Sys_Variable(ByVal variable_name As String, ByVal variable_value As String) As Boolean
        Dim b As Boolean = False
        Dim dtb1 As DataTable = New DataTable
        Dim dad1 As MySqlDataAdapter = New MySqlDataAdapter
        Dim dcmd1 As MySqlCommand = New MySqlCommand

        Try
            dcmd1.Connection = myConn
            dcmd1.CommandText = "UPDATE sys_variable set variable_values=@variable_value WHERE variable_name=@variable_name"
            dcmd1.Parameters.AddWithValue("@variable_value", variable_value)
            dcmd1.Parameters.AddWithValue("@variable_name", variable_name)
            dcmd1.ExecuteNonQuery()

            b = True
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dtb1.Dispose()
            dad1.Dispose()
            dcmd1.Dispose()
        End Try

        Return b
    End Function

    ''' <summary>
    ''' Counts the server sessions open under the current login (gsUserLogin). Returns 0 when none
    ''' are visible to the connected account or on error.
    ''' </summary>
    Function GetUsersInstance() As Integer
        Dim instance As Integer = 0
        Dim dtb1 As DataTable = New DataTable
        Dim dad1 As MySqlDataAdapter = New MySqlDataAdapter
        Dim dcmd1 As MySqlCommand = New MySqlCommand

        Try
            dcmd1.Connection = myConn
            dcmd1.CommandText = "SELECT count(user) AS usercount FROM INFORMATION_SCHEMA.PROCESSLIST where user=@user GROUP BY user"
            dcmd1.Parameters.AddWithValue("@user", gsUserLogin)
            dtb1.Clear()
            dad1.SelectCommand = dcmd1
            dad1.Fill(dtb1)

            With dtb1
                If .Rows.Count > 0 Then
                    instance = CInt(.Rows(0).Item("usercount"))
                End If

            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dtb1.Dispose()
            dad1.Dispose()
            dcmd1.Dispose()
        End Try

        Return instance
    End Function

    Sub UpdateInstallationTable(ByVal computerid As String, ByVal computer_name As String)
        Dim dtb1 As DataTable = New DataTable
        Dim dad1 As MySqlDataAdapter = New MySqlDataAdapter
        Dim dcmd1 As MySqlCommand = New MySqlCommand
        Dim dcon2 As New MySqlConnection
        Try

            Dim bFound As Boolean = False
            Dim nID As String = ""
            Dim sActivationCode As String = ""

            dcmd1.Connection = myConn
            dcmd1.CommandText = "SELECT idinstallation, activation FROM installation WHERE computerid=@computerid AND computer_name=@computer_name AND product_code=@product_code"
            dcmd1.Parameters.AddWithValue("@computerid", computerid)
            dcmd1.Parameters.AddWithValue("@computer_name", computer_name)
            dcmd1.Parameters.AddWithValue("@product_code", gsProductCode)
            dtb1.Clear()

            dad1.SelectCommand = dcmd1
            dad1.Fill(dtb1)

            With dtb1
                If .Rows.Count > 0 Then
                    nID = .Rows(0)("idinstallation")
                    sActivationCode = .Rows(0)("activation") & ""
                    bFound = True
                End If

            End With

            If bFound Then
                dcmd1.CommandText = "UPDATE installation set product_name=@product_name WHERE idinstallation=@idinstallation"
                dcmd1.Parameters.AddWithValue("@product_name", gsProductName_withdate)
                dcmd1.Parameters.AddWithValue("@idinstallation", nID)
                dcmd1.ExecuteNonQuery()

                ' Exit Sub inside Try still runs the Finally block, so the objects are disposed on
                ' this path too.
                Exit Sub
            End If

            'Insert to installation Database
            'date_created

            Dim _date As Date = GetServerDate()
            dcmd1.CommandText = "INSERT INTO installation (computerid,computer_name,product_code,product_name,date_created) VALUES (@computerid,@computer_name,@product_code,@product_name,@date_created)"
            dcmd1.Parameters.AddWithValue("@product_name", gsProductName)
            ' The date is sent as yyyy-MM-dd text with no time part.
            dcmd1.Parameters.AddWithValue("@date_created", Format(_date, "yyyy-MM-dd"))
            dcmd1.ExecuteNonQuery()

            Dim idInstallation As String
            ' Read straight after the insert on the same connection, so LAST_INSERT_ID still
            ' refers to the new installation row.
            idInstallation = GetLastID()
            MsgBox("New computer registration successful.", MsgBoxStyle.Information, "Installation")


        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dtb1.Dispose()
            dad1.Dispose()
            dcmd1.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Performs the same find-or-insert as UpdateInstallationTable, but for
    ''' gsProductCode_MemberLedger and on a separate connection opened here from My.Settings.Server.
    ''' Only the server date comes from myConn, through GetServerDate. The found branch writes
    ''' gsProductName_MemberLedger, and no message is shown after an insert. The extra connection is
    ''' disposed in Finally, which closes it on every path, including Exit Sub.
    ''' </summary>
    Sub UpdateInstallationTable_MemberLedger(ByVal computerid As String, ByVal computer_name As String)
        Dim dtb1 As DataTable = New DataTable
        Dim dad1 As MySqlDataAdapter = New MySqlDataAdapter
        Dim dcmd1 As MySqlCommand = New MySqlCommand
        Dim dcon2 As New MySqlConnection
        Dim sConnString As String = ""
        Try

            Dim bFound As Boolean = False
            Dim nID As String = ""
            Dim sActivationCode As String = ""

            Dim server_name As String = ""
            server_name = My.Settings.Server
            sConnString = "server=" & server_name & ";User Id=root;password=<root-password>;database=pellebexdb"
            dcon2.ConnectionString = sConnString
            dcon2.Open()

            dcmd1.Connection = dcon2

            dcmd1.CommandText = "SELECT idinstallation, activation FROM installation WHERE computerid=@computerid AND computer_name=@computer_name AND product_code=@product_code"
            dcmd1.Parameters.AddWithValue("@computerid", computerid)
            dcmd1.Parameters.AddWithValue("@computer_name", computer_name)
            dcmd1.Parameters.AddWithValue("@product_code", gsProductCode_MemberLedger)
            dtb1.Clear()

            dad1.SelectCommand = dcmd1
            dad1.Fill(dtb1)

            With dtb1
                If .Rows.Count > 0 Then
                    nID = .Rows(0)("idinstallation")
                    sActivationCode = .Rows(0)("activation") & ""
                    bFound = True
                End If

            End With

            If bFound Then
                dcmd1.CommandText = "UPDATE installation set product_name=@product_name WHERE idinstallation=@idinstallation"
                dcmd1.Parameters.AddWithValue("@product_name", gsProductName_MemberLedger)
                dcmd1.Parameters.AddWithValue("@idinstallation", nID)
                dcmd1.ExecuteNonQuery()

                Exit Sub
            End If

            'Insert to installation Database
            Dim _date As Date = GetServerDate()
            dcmd1.CommandText = "INSERT INTO installation (computerid,computer_name,product_code,product_name,date_created) VALUES (@computerid,@computer_name,@product_code,@product_name,@date_created)"
            dcmd1.Parameters.AddWithValue("@product_name", gsProductName_MemberLedger)
            dcmd1.Parameters.AddWithValue("@date_created", Format(_date, "yyyy-MM-dd"))
            dcmd1.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dtb1.Dispose()
            dad1.Dispose()
            dcmd1.Dispose()
            dcon2.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Marks the copy as no longer a trial by writing '1' into sys_variable pw, then clears
    ''' gbTrial. If the update throws, gbTrial stays True. ExecuteNonQuery needs myConn open.
    ''' </summary>
    Sub Set_FreeTrial_To_Upgrade()
        Dim dcmd1 As MySqlCommand = New MySqlCommand
        Try
            Dim selected_info As String = ""
            dcmd1.Connection = myConn
            dcmd1.CommandText = "UPDATE sys_variable SET variable_values='1' WHERE variable_name='pw'"
            dcmd1.ExecuteNonQuery()

            gbTrial = False
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dcmd1.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Points the shared myConn at a local root login, opens it and runs one GRANT for the admin
    ''' account. The new connection string and the open state remain on myConn afterwards, since
    ''' nothing here closes it, so later routines in this module run under that login.
    ''' </summary>
    Sub SetPrivilegesToAdmin()
        Dim dcmd1 As MySqlCommand = New MySqlCommand
        Try
            Dim server_name As String = ""
            server_name = "server=localhost;User Id=root;password=<root-password>;database=pellebexdb"
            myConn.ConnectionString = server_name
            myConn.Open()
            dcmd1.Connection = myConn
            dcmd1.CommandText = "GRANT ALL PRIVILEGES ON *.* TO 'admin'@'%' IDENTIFIED BY 'ADMIN_PASSWORD_PLACEHOLDER' WITH GRANT OPTION"
            dcmd1.ExecuteNonQuery()
            MsgBox("Updated.", MsgBoxStyle.Information, )
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dcmd1.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Maps a billing transaction code to an idgl4 through billing_interface, returning "" when
    ''' none is set up. Get_IDGL4_Transcode instead looks up trans_code on gl4 itself.
    ''' </summary>
    Function Get_IDGL4_Interface(ByVal trans_code As String) As String
        Dim idgl4 As String = ""
        Dim dtb1 As DataTable = New DataTable
        Dim dad1 As MySqlDataAdapter = New MySqlDataAdapter
        Dim dcmd1 As MySqlCommand = New MySqlCommand
        Try
            dcmd1.Connection = myConn
            dcmd1.CommandText = "SELECT idgl4 from billing_interface WHERE transcode=@transcode"
            dcmd1.Parameters.AddWithValue("@transcode", trans_code)
            dtb1.Clear()
            dad1.SelectCommand = dcmd1
            dad1.Fill(dtb1)
            With dtb1
                If .Rows.Count > 0 Then
                    idgl4 = .Rows(0)("idgl4").ToString()
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dtb1.Dispose()
            dad1.Dispose()
            dcmd1.Dispose()
        End Try

        Return idgl4
    End Function

    ''' <summary>
    ''' Treats an account as a loan when gl4.debit is true. The column becomes text and is then
    ''' implicitly converted to Boolean, so "1"/"0" and "True"/"False" both work. A NULL gives "",
    ''' which throws, is caught and leaves False; a missing account also gives False.
    ''' </summary>
    Function Check_IfLoan(ByVal idgl4 As String) As Boolean
        Dim bIfLoan As Boolean = False
        Dim dtb1 As DataTable = New DataTable
        Dim dad1 As MySqlDataAdapter = New MySqlDataAdapter
        Dim dcmd1 As MySqlCommand = New MySqlCommand
        Dim ret As Boolean
        Try
            dcmd1.Connection = myConn
            dcmd1.CommandText = "SELECT debit,account from gl4 WHERE idgl4=@idgl4"
            dcmd1.Parameters.AddWithValue("@idgl4", idgl4)
            dtb1.Clear()
            dad1.SelectCommand = dcmd1
            dad1.Fill(dtb1)
            With dtb1
                If .Rows.Count > 0 Then
                    ret = .Rows(0)("debit").ToString()
                    bIfLoan = ret
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dtb1.Dispose()
            dad1.Dispose()
            dcmd1.Dispose()
        End Try

        Return bIfLoan
    End Function

    ''' <summary>
    ''' The reverse of Get_IDGL4: returns the short_name of an account, or "" when the account is
    ''' not found.
    ''' </summary>
    Function Get_ShortName(ByVal idgl4 As String) As String
        Dim short_name As String = ""
        Dim dtb1 As DataTable = New DataTable
        Dim dad1 As MySqlDataAdapter = New MySqlDataAdapter
        Dim dcmd1 As MySqlCommand = New MySqlCommand
        Try
            dcmd1.Connection = myConn
            dcmd1.CommandText = "SELECT short_name from gl4 WHERE idgl4=@idgl4"
            dcmd1.Parameters.AddWithValue("@idgl4", idgl4)
            dtb1.Clear()
            dad1.SelectCommand = dcmd1
            dad1.Fill(dtb1)
            With dtb1
                If .Rows.Count > 0 Then
                    short_name = .Rows(0)("short_name").ToString()
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dtb1.Dispose()
            dad1.Dispose()
            dcmd1.Dispose()
        End Try

        Return short_name
    End Function


    ''' <summary>
    ''' Marks a document number as taken; ResetDocNum sets the same flag back to '0'. True only
    ''' means the update raised no exception, not that a row matched.
    ''' </summary>
    Function Set_UsedToDocNum(ByVal iddoc_num As String) As Boolean
        Dim ret As Boolean = False
        Dim dtb1 As DataTable = New DataTable
        Dim dad1 As MySqlDataAdapter = New MySqlDataAdapter
        Dim dcmd1 As MySqlCommand = New MySqlCommand

        Try
            dcmd1.Connection = myConn
            dcmd1.CommandText = "UPDATE doc_num SET used='1' WHERE iddoc_num=@iddoc_num"
            dcmd1.Parameters.AddWithValue("@iddoc_num", iddoc_num)
            dcmd1.ExecuteNonQuery()
            ret = True

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dtb1.Dispose()
            dad1.Dispose()
            dcmd1.Dispose()
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' Links a transaction line to a loan by inserting a trandet_loan row. Returns True when the
    ''' insert ran without an exception.
    ''' </summary>
    Function Update_Trandet_Loan(ByVal idtrandet As String, ByVal idloan As String) As Boolean
        Dim ret As Boolean = False
        Dim dtb1 As DataTable = New DataTable
        Dim dad1 As MySqlDataAdapter = New MySqlDataAdapter
        Dim dcmd1 As MySqlCommand = New MySqlCommand

        Try
            dcmd1.Connection = myConn
            dcmd1.CommandText = "INSERT INTO trandet_loan SET idtrandet=@idtrandet, idloan=@idloan"
            dcmd1.Parameters.AddWithValue("@idtrandet", idtrandet)
            dcmd1.Parameters.AddWithValue("@idloan", idloan)
            dcmd1.ExecuteNonQuery()
            ret = True

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dtb1.Dispose()
            dad1.Dispose()
            dcmd1.Dispose()
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' Links a transaction line to a client account. Get_Client_Account_Balance and
    ''' Get_Client_Account_Balance_PerDate count only lines that have such a link, so an unlinked
    ''' line does not change an account's balance.
    ''' </summary>
    Function Update_Trandet_Account(ByVal idtrandet As String, ByVal idaccount_register As String) As Boolean
        Dim ret As Boolean = False
        Dim dtb1 As DataTable = New DataTable
        Dim dad1 As MySqlDataAdapter = New MySqlDataAdapter
        Dim dcmd1 As MySqlCommand = New MySqlCommand

        Try
            dcmd1.Connection = myConn
            dcmd1.CommandText = "INSERT INTO trandet_account SET idtrandet=@idtrandet, idaccount_register=@idaccount_register"
            dcmd1.Parameters.AddWithValue("@idtrandet", idtrandet)
            dcmd1.Parameters.AddWithValue("@idaccount_register", idaccount_register)
            dcmd1.ExecuteNonQuery()
            ret = True

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dtb1.Dispose()
            dad1.Dispose()
            dcmd1.Dispose()
        End Try

        Return ret
    End Function

    Function GetLastID() As String
        Dim nID As String = ""
        Dim dtb1 As DataTable = New DataTable
        Dim dad1 As MySqlDataAdapter = New MySqlDataAdapter
        Dim dcmd1 As MySqlCommand = New MySqlCommand
        Try
            dcmd1.Connection = myConn
            dcmd1.CommandText = "SELECT LAST_INSERT_ID() AS nID"
            dtb1.Clear()
            dad1.SelectCommand = dcmd1
            dad1.Fill(dtb1)
            With dtb1
                If .Rows.Count > 0 Then
                    nID = .Rows(0)("nID").ToString()
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dtb1.Dispose()
            dad1.Dispose()
            dcmd1.Dispose()
        End Try

        Return nID
    End Function

    ''' <summary>
    ''' Returns the account's gl4.interest setting as text, or "" when the account is missing or the
    ''' value is NULL.
    ''' </summary>
    Function GetInterestCode(ByVal idgl4 As String) As String
        Dim interestCode As String = ""
        Dim dtb1 As DataTable = New DataTable
        Dim dad1 As MySqlDataAdapter = New MySqlDataAdapter
        Dim dcmd1 As MySqlCommand = New MySqlCommand
        Try
            dcmd1.Connection = myConn
            dcmd1.CommandText = "SELECT interest FROM gl4 WHERE idgl4=@idgl4"
            dcmd1.Parameters.AddWithValue("@idgl4", idgl4)
            dtb1.Clear()
            dad1.SelectCommand = dcmd1
            dad1.Fill(dtb1)
            With dtb1
                If .Rows.Count > 0 Then
                    interestCode = .Rows(0)("interest").ToString()
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dtb1.Dispose()
            dad1.Dispose()
            dcmd1.Dispose()
        End Try

        Return interestCode
    End Function

    ''' <summary>
    ''' Reads interest_dim, the companion column to the one GetInterestCode reads. Returns "" when
    ''' the account is missing.
    ''' </summary>
    Function GetInterestCode_Dimishing(ByVal idgl4 As String) As String
        Dim dim_interestCode As String = ""
        Dim dtb1 As DataTable = New DataTable
        Dim dad1 As MySqlDataAdapter = New MySqlDataAdapter
        Dim dcmd1 As MySqlCommand = New MySqlCommand
        Try
            dcmd1.Connection = myConn
            dcmd1.CommandText = "SELECT interest_dim FROM gl4 WHERE idgl4=@idgl4"
            dcmd1.Parameters.AddWithValue("@idgl4", idgl4)
            dtb1.Clear()
            dad1.SelectCommand = dcmd1
            dad1.Fill(dtb1)
            With dtb1
                If .Rows.Count > 0 Then
                    dim_interestCode = .Rows(0)("interest_dim").ToString()
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dtb1.Dispose()
            dad1.Dispose()
            dcmd1.Dispose()
        End Try

        Return dim_interestCode
    End Function

    ''' <summary>
    ''' Returns gl4.service as text, or "" when the account is missing.
    ''' </summary>
    Function GetServiceCode(ByVal idgl4 As String) As String
        Dim sc As String = ""
        Dim dtb1 As DataTable = New DataTable
        Dim dad1 As MySqlDataAdapter = New MySqlDataAdapter
        Dim dcmd1 As MySqlCommand = New MySqlCommand
        Try
            dcmd1.Connection = myConn
            dcmd1.CommandText = "SELECT service FROM gl4 WHERE idgl4=@idgl4"
            dcmd1.Parameters.AddWithValue("@idgl4", idgl4)
            dtb1.Clear()
            dad1.SelectCommand = dcmd1
            dad1.Fill(dtb1)
            With dtb1
                If .Rows.Count > 0 Then
                    sc = .Rows(0)("service").ToString()
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dtb1.Dispose()
            dad1.Dispose()
            dcmd1.Dispose()
        End Try

        Return sc
    End Function

    ''' <summary>
    ''' Frees a document number again by setting used back to '0', the reverse of Set_UsedToDocNum.
    ''' </summary>
    Function ResetDocNum(ByVal iddoc_num As String) As Boolean
        Dim ret As Boolean = False
        Dim dcmd1 As MySqlCommand = New MySqlCommand
        Try
            dcmd1.Connection = myConn
            dcmd1.CommandText = "UPDATE doc_num SET used='0' WHERE iddoc_num=@iddoc_num"
            dcmd1.Parameters.AddWithValue("@iddoc_num", iddoc_num)
            dcmd1.ExecuteNonQuery()

            ret = True
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dcmd1.Dispose()
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' KeyPress filter for numeric text boxes; setting Handled drops the key. It blocks a point
    ''' typed into an empty box, a second point, and anything that is not a digit, a control key or
    ''' a point. For example, "12" then "." gives "12.", while "" then "." and "1.5" then "." are
    ''' blocked; Backspace passes as a control key. The whole text is checked, so a point is refused
    ''' even when the selected text that would be replaced holds the existing one. Pasted text is
    ''' not filtered here.
    ''' </summary>
    Sub TextBox_DecimalNumberOnly_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        If CType(sender, TextBox).Text = String.Empty And e.KeyChar = "."c Then
            e.Handled = True
        ElseIf CType(sender, TextBox).Text.Contains(".") And e.KeyChar = "."c Then
            e.Handled = True
        ElseIf Not Char.IsDigit(e.KeyChar) And Not Char.IsControl(e.KeyChar) And e.KeyChar <> "."c Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Allows only digits, control keys and '/'. It limits the characters typed, not their order or
    ''' whether they form a valid date.
    ''' </summary>
    Sub TextBox_DateOnly_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        If Not Char.IsDigit(e.KeyChar) And Not Char.IsControl(e.KeyChar) And e.KeyChar <> "/"c Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Chr(Keys.Space) is the space character, code 32.
    ''' </summary>
    Sub TextBox_NoSpaces_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        If e.KeyChar = Chr(Keys.Space) Then e.Handled = True ' Disallow Space
    End Sub

    ''' <summary>
    ''' Only ever clears Handled, and only for a space; other keys keep whatever an earlier handler
    ''' set. Attached after TextBox_NoSpaces_KeyPress on the same box, it lets spaces through again,
    ''' because both handlers share one event argument.
    ''' </summary>
    Sub TextBox_AllowSpaces_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        If e.KeyChar = Chr(Keys.Space) Then e.Handled = False
    End Sub

    ''' <summary>
    ''' Matches the full description text and returns "" when no doc_type row has it.
    ''' </summary>
    Function GetDocTypeID(ByVal doc_type_description As String) As String
        Dim strID As String = ""
        Dim dtb1 As DataTable = New DataTable
        Dim dad1 As MySqlDataAdapter = New MySqlDataAdapter
        Dim dcmd1 As MySqlCommand = New MySqlCommand
        Try
            dcmd1.Connection = myConn
            dcmd1.CommandText = "SELECT iddoc_type FROM doc_type WHERE description=@description"
            dcmd1.Parameters.AddWithValue("@description", doc_type_description)
            dtb1.Clear()
            dad1.SelectCommand = dcmd1
            dad1.Fill(dtb1)
            With dtb1
                If .Rows.Count > 0 Then
                    strID = .Rows(0)("iddoc_type").ToString
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dtb1.Dispose()
            dad1.Dispose()
            dcmd1.Dispose()
        End Try

        Return strID
    End Function

    ''' <summary>
    ''' True when at least one explanation row exists for the transaction. The count is read as text
    ''' and converted with CDbl before the comparison.
    ''' </summary>
    Function CheckIfExplanation(ByVal idtran As String) As Boolean
        Dim result As Boolean = False
        Dim dtb1 As DataTable = New DataTable
        Dim dad1 As MySqlDataAdapter = New MySqlDataAdapter
        Dim dcmd1 As MySqlCommand = New MySqlCommand
        Try
            dcmd1.Connection = myConn
            dcmd1.CommandText = "SELECT count(*) as countnum FROM explanation WHERE idtran=@idtran"
            dcmd1.Parameters.AddWithValue("@idtran", idtran)
            dtb1.Clear()
            dad1.SelectCommand = dcmd1
            dad1.Fill(dtb1)

            With dtb1
                If .Rows.Count > 0 Then
                    If CDbl(.Rows(0)("countnum").ToString()) > 0 Then
                        result = True
                    End If
                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dtb1.Dispose()
            dad1.Dispose()
            dcmd1.Dispose()
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Returns the check_type text of a bank branch, or "" when the branch is unknown.
    ''' </summary>
    Function GetCheckLocalRegional(ByVal idbank_branch As String) As String
        Dim sCheckType As String = ""
        Dim dtb1 As DataTable = New DataTable
        Dim dad1 As MySqlDataAdapter = New MySqlDataAdapter
        Dim dcmd1 As MySqlCommand = New MySqlCommand
        Try
            dcmd1.Connection = myConn
            dcmd1.CommandText = "SELECT check_type FROM bank_branch WHERE idbank_branch=@idbank_branch"
            dcmd1.Parameters.AddWithValue("@idbank_branch", idbank_branch)
            dtb1.Clear()
            dad1.SelectCommand = dcmd1
            dad1.Fill(dtb1)
            With dtb1
                If .Rows.Count > 0 Then
                    sCheckType = .Rows(0)("check_type").ToString
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dtb1.Dispose()
            dad1.Dispose()
            dcmd1.Dispose()
        End Try

        Return sCheckType
    End Function

    ''' <summary>
    ''' Runs the given SQL text as-is on myConn and fills the caller's DataSet, which is returned as
    ''' the same object. There is no error handling, so failures reach the caller. Fill adds a table
    ''' to the set, or adds rows to a matching table, so reusing one set across calls accumulates
    ''' rows.
    ''' </summary>
    Function SelectRows(ByVal dataSet As DataSet, ByVal query As String) As DataSet
        Dim dataAdapter As New MySqlDataAdapter
        dataAdapter.SelectCommand = New MySqlCommand(query, myConn)
        dataAdapter.Fill(dataSet)
        Return dataSet
    End Function
    ''' <summary>
    ''' Two-step lookup: project_var.cash_on_hand for the current project gives the cash account's
    ''' idgl4, then gl4 gives that account's code and name. Fields that are not found stay Nothing,
    ''' and debit and subsidiary are not set here. The assignment to the function name before Try is
    ''' what a failing query leaves as the result.
    ''' </summary>
    Function GetCashOnHand() As GL_INFO
        Dim dtb1 As DataTable = New DataTable
        Dim dad1 As MySqlDataAdapter = New MySqlDataAdapter
        Dim dcmd1 As MySqlCommand = New MySqlCommand
        Dim CoH As GL_INFO
        CoH.idgl4 = Nothing
        CoH.gl4_code = Nothing
        CoH.gl4_name = Nothing
        GetCashOnHand = CoH
        Try
            dcmd1.Connection = myConn
            dcmd1.CommandText = "SELECT cash_on_hand FROM pellebexdb.project_var WHERE idproject=@idproject"
            dcmd1.Parameters.AddWithValue("@idproject", ProjectID)
            dtb1.Clear()
            dad1.SelectCommand = dcmd1
            dad1.Fill(dtb1)
            With dtb1
                If .Rows.Count > 0 Then
                    CoH.idgl4 = (.Rows(0).Item("cash_on_hand").ToString)
                End If
            End With
            ' Fill appends rows, so the first query's row is cleared first. Otherwise Rows(0)
            ' would still be the project_var row, and the gl4 columns read from it would be empty.
            dtb1.Clear()
            dcmd1.CommandText = "SELECT gl4_code, gl4_name FROM pellebexdb.gl4 WHERE idgl4=@idgl4"
            ' The command keeps @idproject and adds @idgl4; the second SELECT refers only to
            ' @idgl4.
            dcmd1.Parameters.AddWithValue("@idgl4", CoH.idgl4)
            dad1.SelectCommand = dcmd1
            dad1.Fill(dtb1)
            With dtb1
                If .Rows.Count > 0 Then
                    CoH.gl4_code = (.Rows(0).Item("gl4_code").ToString)
                    CoH.gl4_name = (.Rows(0).Item("gl4_name").ToString)
                End If
            End With
            GetCashOnHand = CoH
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dtb1.Dispose()
            dad1.Dispose()
            dcmd1.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Works like GetCashOnHand without the project_var step. The caller supplies the account id,
    ''' which is copied into the result even when gl4 has no such row.
    ''' </summary>
    Function GetCashOnHand_Other(ByVal idgl4) As GL_INFO
        Dim dtb1 As DataTable = New DataTable
        Dim dad1 As MySqlDataAdapter = New MySqlDataAdapter
        Dim dcmd1 As MySqlCommand = New MySqlCommand
        Dim CoH As GL_INFO
        CoH.idgl4 = idgl4
        CoH.gl4_code = Nothing
        CoH.gl4_name = Nothing
        GetCashOnHand_Other = CoH
        Try
            dcmd1.Connection = myConn
            dcmd1.CommandText = "SELECT gl4_code, gl4_name FROM pellebexdb.gl4 WHERE idgl4=@idgl4"
            dcmd1.Parameters.AddWithValue("@idgl4", CoH.idgl4)
            dtb1.Clear()
            dad1.SelectCommand = dcmd1
            dad1.Fill(dtb1)
            With dtb1
                If .Rows.Count > 0 Then
                    CoH.gl4_code = (.Rows(0).Item("gl4_code").ToString)
                    CoH.gl4_name = (.Rows(0).Item("gl4_name").ToString)
                End If
            End With
            GetCashOnHand_Other = CoH
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dtb1.Dispose()
            dad1.Dispose()
            dcmd1.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Same two-step lookup as GetCashOnHand, starting from project_var.cash_withdrawal. Here debit
    ''' and subsidiary are also initialised to Nothing, and neither is filled later.
    ''' </summary>
    Function GetRevolvingFund() As GL_INFO
        Dim dtb1 As DataTable = New DataTable
        Dim dad1 As MySqlDataAdapter = New MySqlDataAdapter
        Dim dcmd1 As MySqlCommand = New MySqlCommand
        Dim rRevFund As GL_INFO
        rRevFund.idgl4 = Nothing
        rRevFund.gl4_code = Nothing
        rRevFund.gl4_name = Nothing
        rRevFund.debit = Nothing
        rRevFund.subsidiary = Nothing
        GetRevolvingFund = rRevFund
        Try
            dcmd1.Connection = myConn
            dcmd1.CommandText = "SELECT cash_withdrawal FROM project_var WHERE idproject=@idproject"
            dcmd1.Parameters.AddWithValue("@idproject", ProjectID)
            dtb1.Clear()
            dad1.SelectCommand = dcmd1
            dad1.Fill(dtb1)
            With dtb1
                If .Rows.Count > 0 Then
                    rRevFund.idgl4 = (.Rows(0).Item("cash_withdrawal").ToString)
                End If
            End With
            dtb1.Clear()
            dcmd1.CommandText = "SELECT gl4_code, gl4_name FROM gl4 WHERE idgl4=@idgl4"
            dcmd1.Parameters.AddWithValue("@idgl4", rRevFund.idgl4)
            dad1.SelectCommand = dcmd1
            dad1.Fill(dtb1)
            With dtb1
                If .Rows.Count > 0 Then
                    rRevFund.gl4_code = (.Rows(0).Item("gl4_code").ToString)
                    rRevFund.gl4_name = (.Rows(0).Item("gl4_name").ToString)
                End If
            End With
            GetRevolvingFund = rRevFund
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dtb1.Dispose()
            dad1.Dispose()
            dcmd1.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Same two-step lookup, starting from project_var.admin_fee.
    ''' </summary>
    Function GetAdminFee() As GL_INFO
        Dim dtb1 As DataTable = New DataTable
        Dim dad1 As MySqlDataAdapter = New MySqlDataAdapter
        Dim dcmd1 As MySqlCommand = New MySqlCommand
        Dim rRevFund As GL_INFO
        rRevFund.idgl4 = Nothing
        rRevFund.gl4_code = Nothing
        rRevFund.gl4_name = Nothing
        rRevFund.debit = Nothing
        rRevFund.subsidiary = Nothing
        GetAdminFee = rRevFund
        Try
            dcmd1.Connection = myConn
            dcmd1.CommandText = "SELECT admin_fee FROM project_var WHERE idproject=@idproject"
            dcmd1.Parameters.AddWithValue("@idproject", ProjectID)
            dtb1.Clear()
            dad1.SelectCommand = dcmd1
            dad1.Fill(dtb1)
            With dtb1
                If .Rows.Count > 0 Then
                    rRevFund.idgl4 = (.Rows(0).Item("admin_fee").ToString)
                End If
            End With
            dtb1.Clear()
            dcmd1.CommandText = "SELECT gl4_code, gl4_name FROM gl4 WHERE idgl4=@idgl4"
            dcmd1.Parameters.AddWithValue("@idgl4", rRevFund.idgl4)
            dad1.SelectCommand = dcmd1
            dad1.Fill(dtb1)
            With dtb1
                If .Rows.Count > 0 Then
                    rRevFund.gl4_code = (.Rows(0).Item("gl4_code").ToString)
                    rRevFund.gl4_name = (.Rows(0).Item("gl4_name").ToString)
                End If
            End With
            GetAdminFee = rRevFund
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dtb1.Dispose()
            dad1.Dispose()
            dcmd1.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Returns the gl4_name of an account, or "" when the account is missing.
    ''' </summary>
    Function Get_GL4Name(ByVal idgl4 As String) As String
        Dim other(3) As String
        Dim datail As String = ""
        Dim dtb1 As DataTable = New DataTable
        Dim dad1 As MySqlDataAdapter = New MySqlDataAdapter
        Dim dcmd1 As MySqlCommand = New MySqlCommand
        Try
            dcmd1.Connection = myConn
            dcmd1.CommandText = "SELECT gl4_name from gl4 WHERE idgl4=@idgl4"
            dcmd1.Parameters.AddWithValue("@idgl4", idgl4)
            dtb1.Clear()
            dad1.SelectCommand = dcmd1
            dad1.Fill(dtb1)
            With dtb1
                If .Rows.Count > 0 Then
                    datail = (.Rows(0).Item("gl4_name").ToString)
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dtb1.Dispose()
            dad1.Dispose()
            dcmd1.Dispose()
        End Try
        Return datail
    End Function

    ''' <summary>
    ''' Formats the name as first name, middle initial with a point, then last name. For example,
    ''' firstname "Ann", midname "Lee" and lastname "Ray" give "Ann L. Ray". An empty middle name
    ''' still leaves the point: "Ann . Ray". Returns "" when the client is missing.
    ''' </summary>
    Function Get_ClientName_CheckPrinting(ByVal idclient As String) As String
        Dim datail As String = ""
        Dim fname As String
        Dim lname As String
        Dim mname As String
        Dim dtb1 As DataTable = New DataTable
        Dim dad1 As MySqlDataAdapter = New MySqlDataAdapter
        Dim dcmd1 As MySqlCommand = New MySqlCommand
        Try
            dcmd1.Connection = myConn
            dcmd1.CommandText = "SELECT firstname, midname, lastname FROM client WHERE idclient=@idclient"
            dcmd1.Parameters.AddWithValue("@idclient", idclient)
            dtb1.Clear()
            dad1.SelectCommand = dcmd1
            dad1.Fill(dtb1)
            With dtb1
                If .Rows.Count > 0 Then
                    fname = .Rows(0)("firstname").ToString
                    mname = .Rows(0)("midname").ToString
                    lname = .Rows(0)("lastname").ToString
                    datail = fname & " " & Left(mname, 1) & ". " & lname
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dtb1.Dispose()
            dad1.Dispose()
            dcmd1.Dispose()
        End Try

        Return datail
    End Function

    ''' <summary>
    ''' Returns the client's account_name exactly as stored, or "" when the client does not exist.
    ''' </summary>
    Function Get_ClientName_CheckPrinting2(ByVal idclient As String) As String
        Dim datail As String = ""
        Dim account_name As String
        Dim dtb1 As DataTable = New DataTable
        Dim dad1 As MySqlDataAdapter = New MySqlDataAdapter
        Dim dcmd1 As MySqlCommand = New MySqlCommand
        Try
            dcmd1.Connection = myConn
            dcmd1.CommandText = "SELECT account_name, firstname, midname, lastname FROM client WHERE idclient=@idclient"
            dcmd1.Parameters.AddWithValue("@idclient", idclient)
            dtb1.Clear()
            dad1.SelectCommand = dcmd1
            dad1.Fill(dtb1)
            With dtb1
                If .Rows.Count > 0 Then
                    account_name = .Rows(0)("account_name").ToString
                    datail = account_name
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dtb1.Dispose()
            dad1.Dispose()
            dcmd1.Dispose()
        End Try

        Return datail
    End Function

    ''' <summary>
    ''' Sums the debits and credits of every posted, not cancelled line linked to the account
    ''' through trandet_account, and returns credits minus debits. A savings-type account in credit
    ''' therefore shows a positive figure: credits of 1000 and debits of 250 give 750. The WHERE
    ''' conditions on ta and t drop the rows the LEFT JOINs leave unmatched, so only linked lines on
    ''' posted transactions count.
    ''' </summary>
    Function Get_Client_Account_Balance(ByVal idaccount_register As String) As Double
        'method to search balance from trandet table SUM
        Dim dblBalance As Double = 0
        Dim dtb1 As DataTable = New DataTable
        Dim dad1 As MySqlDataAdapter = New MySqlDataAdapter
        Dim dcmd1 As MySqlCommand = New MySqlCommand
        Try
            dcmd1.Connection = myConn
            dcmd1.CommandText = "SELECT sum(td.debit) as dr, sum(td.credit) as cr FROM trandet td LEFT JOIN tran t ON td.idtran=t.idtran LEFT JOIN trandet_account ta ON td.idtrandet=ta.idtrandet WHERE (ta.idaccount_register=@idaccount_register AND t.posted='1' AND t.cancelled='0') "
            dcmd1.Parameters.AddWithValue("@idaccount_register", idaccount_register)
            dtb1.Clear()

            dad1.SelectCommand = dcmd1
            dad1.Fill(dtb1)
            With dtb1
                If .Rows.Count > 0 Then
                    Dim dblDebit As Double = 0
                    Dim dblCredit As Double = 0
                    ' With no matching lines, SUM returns NULL, both totals stay 0 and the balance
                    ' is 0.
                    If Not IsDBNull(.Rows(0)("dr")) Then dblDebit = CDbl(.Rows(0)("dr"))
                    If Not IsDBNull(.Rows(0)("cr")) Then dblCredit = CDbl(.Rows(0)("cr"))
                    dblBalance = dblCredit - dblDebit
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dtb1.Dispose()
            dad1.Dispose()
            dcmd1.Dispose()
        End Try

        Return dblBalance
    End Function

    ''' <summary>
    ''' Returns the idgl4 for a gl4 short_name, or "" when there is none; this is the same query as
    ''' Get_LoanType.
    ''' </summary>
    Function Get_IDGL4(ByVal short_name As String) As String
        Dim datail(3) As String
        Dim value As String = ""
        Dim ID As String = ""
        Dim idgl4 As String = ""
        Dim dtb1 As DataTable = New DataTable
        Dim dad1 As MySqlDataAdapter = New MySqlDataAdapter
        Dim dcmd1 As MySqlCommand = New MySqlCommand
        Try
            dcmd1.Connection = myConn
            dcmd1.CommandText = "SELECT idgl4 from gl4 WHERE short_name=@short_name"
            dcmd1.Parameters.AddWithValue("@short_name", short_name)
            dtb1.Clear()
            dad1.SelectCommand = dcmd1
            dad1.Fill(dtb1)
            With dtb1
                If .Rows.Count > 0 Then
                    idgl4 = .Rows(0)("idgl4").ToString
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dtb1.Dispose()
            dad1.Dispose()
            dcmd1.Dispose()
        End Try

        Return idgl4
    End Function

    ''' <summary>
    ''' Looks up an account by gl4.trans_code, not through billing_interface as Get_IDGL4_Interface
    ''' does. Returns "" when no account matches.
    ''' </summary>
    Function Get_IDGL4_Transcode(ByVal trans_code As String) As String
        Dim datail(3) As String
        Dim value As String = ""
        Dim ID As String = ""
        Dim idgl4 As String = ""
        Dim dtb1 As DataTable = New DataTable
        Dim dad1 As MySqlDataAdapter = New MySqlDataAdapter
        Dim dcmd1 As MySqlCommand = New MySqlCommand
        Try
            dcmd1.Connection = myConn
            dcmd1.CommandText = "SELECT idgl4 from gl4 WHERE trans_code=@trans_code"
            dcmd1.Parameters.AddWithValue("@trans_code", trans_code)
            dtb1.Clear()
            dad1.SelectCommand = dcmd1
            dad1.Fill(dtb1)
            With dtb1
                If .Rows.Count > 0 Then
                    idgl4 = .Rows(0)("idgl4").ToString
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dtb1.Dispose()
            dad1.Dispose()
            dcmd1.Dispose()
        End Try

        Return idgl4
    End Function

    ''' <summary>
    ''' Each item's ToString is followed by CRLF, including the last, so the clipboard text ends
    ''' with a line break.
    ''' </summary>
    Sub CopyListBoxToClipboard(ByVal lb As ListBox)
        Dim sb As New System.Text.StringBuilder
        Dim i As Integer = 0
        For i = 0 To lb.Items.Count - 1
            sb.Append(lb.Items(i).ToString)
            sb.Append(vbCrLf)
        Next
        My.Computer.Clipboard.SetText(sb.ToString)
    End Sub

    ''' <summary>
    ''' Writes a trial activation for an installation row, but only while gbTrial is True. It
    ''' encrypts "005" (five users) followed by the date 15 days after the server date, as
    ''' yyyy-MM-dd: 13 characters in all. The key is client code, product code, computer id and the
    ''' fixed password in that order, which is the recipe GetValidDate uses to decrypt. The hex
    ''' ciphertext, the user count as "5" (Val drops the leading zeros) and the plain date are
    ''' stored in the row. An empty encryption result leaves the row unchanged.
    ''' </summary>
    Sub Activate_Trial(ByVal idInstallation As String, ByVal clientcode As String, _
                        ByVal productcode As String, ByVal computerid As String)
        If Not gbTrial Then Exit Sub

        Dim dtb1 As DataTable = New DataTable
        Dim dad1 As MySqlDataAdapter = New MySqlDataAdapter
        Dim dcmd1 As MySqlCommand = New MySqlCommand
        Dim userspassword As String = "ENCRYPTION_KEY_PLACEHOLDER"
        Dim validUserNumberString As String
        Dim validDateString As String = ""
        ' The period is counted from the server's current date, not the local clock, so every
        ' trial written here lasts 15 days from that day.
        validDateString = Format(GetServerDate.AddDays(15), "yyyy-MM-dd")

        validUserNumberString = "005"  ' 5 as default
        Try
            Dim sActivationCode As String = ""
            dcmd1.Connection = myConn
            dcmd1.CommandText = "SELECT HEX(AES_ENCRYPT(@data,@key)) AS activation_code"
            dcmd1.Parameters.AddWithValue("@data", validUserNumberString & validDateString)
            dcmd1.Parameters.AddWithValue("@key", clientcode & _
                                                        productcode & _
                                                        computerid & _
                                                        userspassword)
            dtb1.Clear()
            dad1.SelectCommand = dcmd1
            dad1.Fill(dtb1)

            With dtb1
                If .Rows.Count > 0 Then
                    sActivationCode = .Rows(0)("activation_code").ToString
                End If
            End With

            If sActivationCode <> "" Then

                dcmd1.CommandText = "UPDATE installation SET activation=@activation, user_number=@user_number, valid_date=@valid_date WHERE idinstallation=@idinstallation "
                dcmd1.Parameters.AddWithValue("@activation", sActivationCode)
                dcmd1.Parameters.AddWithValue("@user_number", CStr(Val(validUserNumberString)))
                dcmd1.Parameters.AddWithValue("@valid_date", validDateString)
                dcmd1.Parameters.AddWithValue("@idinstallation", idInstallation)
                dcmd1.ExecuteNonQuery()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns project.initial_mode as Boolean. A missing project gives False, and so does a NULL,
    ''' through the caught conversion error.
    ''' </summary>
    Function Get_Initial_Mode(ByVal projectid As String) As Boolean
        Dim ret As Boolean = False
        Dim dtb1 As DataTable = New DataTable
        Dim dad1 As MySqlDataAdapter = New MySqlDataAdapter
        Dim dcmd1 As MySqlCommand = New MySqlCommand
        Try
            dcmd1.Connection = myConn
            dcmd1.CommandText = "SELECT initial_mode FROM project WHERE idproject=@idproject"
            dcmd1.Parameters.AddWithValue("@idproject", projectid)
            dtb1.Clear()
            dad1.SelectCommand = dcmd1
            dad1.Fill(dtb1)
            With dtb1
                If .Rows.Count > 0 Then
                    ret = .Rows(0)("initial_mode")
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dtb1.Dispose()
            dad1.Dispose()
            dcmd1.Dispose()
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Loads the working date and the three date-permission flags from sys_variable through
    ''' GetVariableValues. Returns True only when system_date is set; the flags are read either way.
    ''' A missing flag is written back as "False" with SetVariableValues, but its module field is
    ''' left unchanged, so a True from an earlier read survives until a later read finds the stored
    ''' value.
    ''' </summary>
    Function Get_SystemDate() As Boolean
        Dim bReturn As Boolean = False
        Try
            Dim sDate As String = Nothing
            sDate = GetVariableValues("system_date")
            ' Comparing a String to Nothing with = treats Nothing as "", so an empty value counts
            ' as missing here and in the checks below; gsSystemDate then keeps its previous value.
            If Not sDate = Nothing Then
                ' CDate parses with the current culture, so the stored text must parse on this
                ' machine. If it does not, the exception skips the flag reads below and the
                ' function returns False.
                gsSystemDate = CDate(sDate)
                bReturn = True
            End If
            sDate = GetVariableValues("allow_past_period")
            If sDate = Nothing Then
                If Not SetVariableValues("allow_past_period", "False") Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                ' CBool accepts "True", "False" and numeric text. Anything else throws and leaves
                ' the remaining flags unread.
                bAllowPastPeriodDate = CBool(sDate)
            End If

            sDate = GetVariableValues("allow_future_date")
            If sDate = Nothing Then
                If Not SetVariableValues("allow_future_date", "False") Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                bAllowFutureDate = CBool(sDate)
            End If

            sDate = GetVariableValues("allow_users_change_date")
            If sDate = Nothing Then
                If Not SetVariableValues("allow_users_change_date", "False") Then
                    MsgBox("Project variable save failed.")
                End If
            Else
                bAllowUsersToChangeDate = CBool(sDate)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
        Return bReturn
    End Function

    ' ----------------------------------------------------------------------------------------
    ' Shared look-ups that many forms call (documents, menus, printing, accounts, collectors).
    ' ----------------------------------------------------------------------------------------

    ''' <summary>
    ''' The document date a new or edited document may carry. The system date (sys_variable
    ''' system_date, set through Set Date) is the working date; a later date is kept only when
    ''' future dates are allowed and an earlier one only when past-period dates are allowed,
    ''' otherwise the system date is given back. Without a system date the date stays as it is.
    ''' </summary>
    Function DateValidation(ByVal doc_date As Date) As Date
        ' Re-reads the system date and flags on every call, so each validation runs several
        ' sys_variable queries but sees any change made since the previous one.
        Try
            Get_SystemDate()
            ' An unset gsSystemDate equals Nothing (Date.MinValue), and the document date then
            ' passes through unchanged.
            If gsSystemDate = Nothing Then Return doc_date
            ' Only the date parts are compared, so a document dated on the system date passes with
            ' whatever time it carries, while a clamped result is the system date at midnight. For
            ' example, with a system date of the 10th, a document dated the 12th and future dates
            ' off, the result is the 10th; with future dates on, the 12th is kept.
            If doc_date.Date > gsSystemDate.Date AndAlso Not bAllowFutureDate Then Return gsSystemDate.Date
            If doc_date.Date < gsSystemDate.Date AndAlso Not bAllowPastPeriodDate Then Return gsSystemDate.Date
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation)
        End Try
        Return doc_date
    End Function

    ''' <summary>
    ''' True when the menu option (menu_options.menu_name) is switched on (accessibility 1).
    ''' </summary>
    Function Check_MenuOptions(ByVal menu_name As String) As Boolean
        ' Several rows may share a menu name. The result is True if Module2.ToBool gives True for
        ' any of them, and False when no rows exist or on error.
        Dim ret As Boolean = False
        Dim dt As New DataTable
        Dim da As New MySqlDataAdapter
        Dim cmd As New MySqlCommand
        Try
            cmd.Connection = myConn
            cmd.CommandText = "SELECT accessibility FROM menu_options WHERE menu_name=@menu_name"
            cmd.Parameters.AddWithValue("@menu_name", menu_name & "")
            da.SelectCommand = cmd
            da.Fill(dt)
            For Each row As DataRow In dt.Rows
                If Module2.ToBool(row("accessibility")) Then ret = True
            Next
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation)
        Finally
            dt.Dispose()
            da.Dispose()
            cmd.Dispose()
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' The printing layout of a document (printerset row with that description): font, lines
    ''' of the passbook pages, margins and design. Fields stay Nothing when no row matches.
    ''' </summary>
    Function GetPrintingParameters(ByVal description As String) As PRINTING_PARAMETERS
        ' Only the row with the lowest idprinterset for this description is used. Every column
        ' goes through TextOrNothing, so NULL columns stay Nothing while empty text stays "".
        Dim pp As New PRINTING_PARAMETERS
        Dim dt As New DataTable
        Dim da As New MySqlDataAdapter
        Dim cmd As New MySqlCommand
        Try
            cmd.Connection = myConn
            cmd.CommandText = "SELECT font, font_size, page1, page2, centerfold, starting_line, top_margin, left_margin, " & _
                              "bottom_margin, right_margin, design FROM printerset WHERE description=@description ORDER BY idprinterset LIMIT 1"
            cmd.Parameters.AddWithValue("@description", description & "")
            da.SelectCommand = cmd
            da.Fill(dt)
            If dt.Rows.Count > 0 Then
                With dt.Rows(0)
                    pp.printing_font = TextOrNothing(.Item("font"))
                    pp.printing_font_size = TextOrNothing(.Item("font_size"))
                    pp.page_1 = TextOrNothing(.Item("page1"))
                    pp.page_2 = TextOrNothing(.Item("page2"))
                    pp.center_fold = TextOrNothing(.Item("centerfold"))
                    pp.starting_line = TextOrNothing(.Item("starting_line"))
                    pp.top_margin = TextOrNothing(.Item("top_margin"))
                    pp.left_margin = TextOrNothing(.Item("left_margin"))
                    pp.bottom_margin = TextOrNothing(.Item("bottom_margin"))
                    pp.right_margin = TextOrNothing(.Item("right_margin"))
                    pp.design = TextOrNothing(.Item("design"))
                End With
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation)
        Finally
            dt.Dispose()
            da.Dispose()
            cmd.Dispose()
        End Try
        Return pp
    End Function

    ''' <summary>
    ''' Keeps NULL apart from empty text; without this check, DBNull.ToString would give "".
    ''' </summary>
    Private Function TextOrNothing(ByVal value As Object) As String
        If value Is Nothing OrElse IsDBNull(value) Then Return Nothing
        Return value.ToString
    End Function

    ''' <summary>
    ''' The client's open account (account_register) under the given account (gl4) in the
    ''' current project, with its document number. idaccount_register is Nothing when the client
    ''' has none.
    ''' </summary>
    Function Get_AccountRegister(ByVal idclient As String, ByVal idgl4 As String) As ACCOUNT_REGISTER_ITEMS
        Dim ar As New ACCOUNT_REGISTER_ITEMS
        Dim dt As New DataTable
        Dim da As New MySqlDataAdapter
        Dim cmd As New MySqlCommand
        Try
            cmd.Connection = myConn
            ' Picks the oldest open register in the current project: the lowest idaccount_register
            ' with closed='0'. The doc_num join is a LEFT join, so a register with no document
            ' number still matches and doc_num comes back as "".
            cmd.CommandText = "SELECT a.idaccount_register, d.doc_num FROM account_register a LEFT JOIN doc_num d ON a.iddoc_num=d.iddoc_num " & _
                              "WHERE a.idclient=@idclient AND a.idgl4=@idgl4 AND a.idproject=@idproject AND a.closed='0' " & _
                              "ORDER BY a.idaccount_register LIMIT 1"
            cmd.Parameters.AddWithValue("@idclient", idclient & "")
            cmd.Parameters.AddWithValue("@idgl4", idgl4 & "")
            cmd.Parameters.AddWithValue("@idproject", ProjectID)
            da.SelectCommand = cmd
            da.Fill(dt)
            If dt.Rows.Count > 0 Then
                ar.idaccount_register = dt.Rows(0)("idaccount_register").ToString
                ar.doc_num = dt.Rows(0)("doc_num").ToString
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation)
        Finally
            dt.Dispose()
            da.Dispose()
            cmd.Dispose()
        End Try
        Return ar
    End Function

    ''' <summary>
    ''' Privacy accounts: True when the client has a posted transaction line on the privacy
    ''' account (gl4) whose debit or credit reaches the privacy amount, so that a user without
    ''' the privacy right does not see that client. An unset account (Nothing, "" or 0) hides
    ''' nobody.
    ''' </summary>
    Function PrivacyCheckClientTransaction(ByVal idgl4 As String, ByVal idclient As String, ByVal amount As Double) As Boolean
        Dim ret As Boolean = False
        Dim cmd As New MySqlCommand
        Try
            ' In VB, idgl4 = Nothing is also true for "", so Nothing, "" and "0" all return False
            ' at once without a query.
            If idgl4 = Nothing OrElse idgl4 = "0" Then Return False
            cmd.Connection = myConn
            cmd.CommandText = "SELECT count(*) FROM trandet td JOIN tran t ON td.idtran=t.idtran " & _
                              "WHERE td.idclient=@idclient AND td.idgl4=@idgl4 AND t.posted='1' AND t.cancelled='0' " & _
                              "AND (td.debit>=@amount OR td.credit>=@amount)"
            cmd.Parameters.AddWithValue("@idclient", idclient & "")
            cmd.Parameters.AddWithValue("@idgl4", idgl4)
            cmd.Parameters.AddWithValue("@amount", amount)
            ' ExecuteScalar needs myConn open. Example: with an amount of 50000, one posted credit
            ' of 50000 on that account makes this True, while 49999.99 does not.
            ret = CInt(cmd.ExecuteScalar()) > 0
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation)
        Finally
            cmd.Dispose()
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' The collector set for the current user (users.idcollector); idcollector "0" and an
    ''' empty name when none is set.
    ''' </summary>
    Function Get_Collector() As COLLECTOR_INFO
        Dim info As New COLLECTOR_INFO
        ' Defaults are set before the query, so a missing user row, or a user whose idcollector is
        ' NULL, returns "0" and "".
        info.idcollector = "0"
        info.collector_name = ""
        Dim dt As New DataTable
        Dim da As New MySqlDataAdapter
        Dim cmd As New MySqlCommand
        Try
            cmd.Connection = myConn
            ' MySQL concat returns NULL when either name part is NULL or no collector row matches,
            ' and DBNull.ToString gives "". The id can therefore be set while the name is empty.
            cmd.CommandText = "SELECT u.idcollector, concat(c.firstname,' ',c.surname) AS collector_name FROM users u " & _
                              "LEFT JOIN collector c ON u.idcollector=c.idcollector WHERE u.idusers=@idusers"
            cmd.Parameters.AddWithValue("@idusers", gsUserID & "")
            da.SelectCommand = cmd
            da.Fill(dt)
            If dt.Rows.Count > 0 AndAlso Not IsDBNull(dt.Rows(0)("idcollector")) Then
                info.idcollector = dt.Rows(0)("idcollector").ToString
                info.collector_name = dt.Rows(0)("collector_name").ToString
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation)
        Finally
            dt.Dispose()
            da.Dispose()
            cmd.Dispose()
        End Try
        Return info
    End Function

    ''' <summary>
    ''' True when the current user may change the collector of a collection (users.collector_change).
    ''' </summary>
    Function Get_CollectorChange() As Boolean
        Dim ret As Boolean = False
        Dim cmd As New MySqlCommand
        Try
            cmd.Connection = myConn
            cmd.CommandText = "SELECT collector_change FROM users WHERE idusers=@idusers"
            cmd.Parameters.AddWithValue("@idusers", gsUserID & "")
            ' ExecuteScalar gives Nothing when no user row matches, and that Nothing is what
            ' Module2.ToBool receives.
            ret = Module2.ToBool(cmd.ExecuteScalar())
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation)
        Finally
            cmd.Dispose()
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' True when the client is closed (client.closed).
    ''' </summary>
    Function Get_Client_Closed(ByVal idclient As String) As Boolean
        Dim ret As Boolean = False
        Dim cmd As New MySqlCommand
        Try
            cmd.Connection = myConn
            cmd.CommandText = "SELECT closed FROM client WHERE idclient=@idclient"
            cmd.Parameters.AddWithValue("@idclient", idclient & "")
            ' A missing client makes ExecuteScalar return Nothing, which is passed on to
            ' Module2.ToBool as it is.
            ret = Module2.ToBool(cmd.ExecuteScalar())
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation)
        Finally
            cmd.Dispose()
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' The amount that an account type keeps back from withdrawals (gl4.hold_out_amount).
    ''' </summary>
    Function Get_HoldOutAmount(ByVal idgl4 As String) As Double
        Dim ret As Double = 0
        Dim cmd As New MySqlCommand
        Try
            cmd.Connection = myConn
            ' ifnull turns a NULL amount into 0. A missing account makes ExecuteScalar return
            ' Nothing, which the check below also turns into 0.
            cmd.CommandText = "SELECT ifnull(hold_out_amount,0) FROM gl4 WHERE idgl4=@idgl4"
            cmd.Parameters.AddWithValue("@idgl4", idgl4 & "")
            Dim o As Object = cmd.ExecuteScalar()
            If o IsNot Nothing AndAlso Not IsDBNull(o) Then ret = CDbl(o)
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation)
        Finally
            cmd.Dispose()
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Before posting: False (with a message) when a line of the document would take a client's
    ''' account (account register, credit-side) or loan below zero, counting the posted
    ''' transactions and the lines of this document.
    ''' </summary>
    Function CheckNegativeBalance(ByVal dsTranDet As DataSet) As Boolean
        Try
            ' With no table to check, nothing can go negative, so the result allows posting.
            If dsTranDet Is Nothing OrElse dsTranDet.Tables.Count = 0 Then Return True
            Dim tbl As DataTable = dsTranDet.Tables(0)
            ' Nets the document first: each row adds debit minus credit to the total for its
            ' account register, or for its loan-and-account pair, so several lines on one target
            ' are checked together. A row that has both ids counts only toward the register.
            ' Example: a register balance of 1000 with debit lines of 700 and 400 nets 1100, and
            ' 1000 - 1100 = -100 stops posting. A loan principal of 500 with a credit of 600 gives
            ' 500 + (-600) = -100, which also stops it.
            Dim accounts As New Dictionary(Of String, Double)
            Dim loans As New Dictionary(Of String, Double)
            For Each row As DataRow In tbl.Rows
                ' Deleted rows are skipped because reading their current values throws.
                If row.RowState = DataRowState.Deleted Then Continue For
                ' Val of the value joined with "" treats NULL or empty as 0.
                Dim amount As Double = Val(row("debit") & "") - Val(row("credit") & "")
                If tbl.Columns.Contains("idaccount_register") AndAlso Not IsDBNull(row("idaccount_register")) AndAlso row("idaccount_register").ToString <> "" Then
                    Dim key As String = row("idaccount_register").ToString
                    If Not accounts.ContainsKey(key) Then accounts(key) = 0
                    accounts(key) += amount
                ElseIf tbl.Columns.Contains("idloan") AndAlso Not IsDBNull(row("idloan")) AndAlso row("idloan").ToString <> "" Then
                    ' The loan key carries idgl4 as well, because the principal lookup below needs
                    ' both ids; the pair is split again there.
                    Dim key As String = row("idloan").ToString & "|" & row("idgl4").ToString
                    If Not loans.ContainsKey(key) Then loans(key) = 0
                    loans(key) += amount
                End If
            Next
            For Each k As KeyValuePair(Of String, Double) In accounts
                ' Accounts (savings, shares) carry credit balances: a debit line draws them down.
                Dim balance As Double = Get_Client_Account_Balance(k.Key)
                ' Rounding to cents keeps floating-point leftovers such as -0.0000001 from
                ' counting as negative.
                If Math.Round(balance - k.Value, 2) < 0 Then
                    MsgBox("Negative balance on account register #" & k.Key & ": " & FormatNumber(balance - k.Value, 2), MsgBoxStyle.Exclamation, "Negative Balance")
                    Return False
                End If
            Next
            For Each k As KeyValuePair(Of String, Double) In loans
                ' Loans carry debit balances: a credit line (payment) draws them down.
                Dim parts() As String = k.Key.Split("|"c)
                ' Date.MaxValue.Date asks for the principal with no date cut-off.
                Dim balance As Double = Get_ClientLoanBalance_Principal(parts(0), parts(1), Date.MaxValue.Date)
                If Math.Round(balance + k.Value, 2) < 0 Then
                    MsgBox("Negative balance on loan #" & parts(0) & ": " & FormatNumber(balance + k.Value, 2), MsgBoxStyle.Exclamation, "Negative Balance")
                    Return False
                End If
            Next
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation)
            ' Any error blocks posting, the same result as a negative balance.
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' The balance (credits less debits) of a client's account as of a date (yyyy-MM-dd),
    ''' counting posted, not cancelled transactions; as Get_Client_Account_Balance.
    ''' </summary>
    Function Get_Client_Account_Balance_PerDate(ByVal idaccount_register As String, ByVal as_of_date As String) As Double
        Dim dblBalance As Double = 0
        Dim cmd As New MySqlCommand
        Try
            cmd.Connection = myConn
            ' Lines dated on the given day are included. ifnull makes an account with no lines
            ' return 0, and a failure also leaves 0.
            cmd.CommandText = "SELECT ifnull(sum(td.credit),0)-ifnull(sum(td.debit),0) FROM trandet td LEFT JOIN tran t ON td.idtran=t.idtran " & _
                              "LEFT JOIN trandet_account ta ON td.idtrandet=ta.idtrandet " & _
                              "WHERE ta.idaccount_register=@idaccount_register AND t.posted='1' AND t.cancelled='0' AND t.doc_date<=@doc_date"
            cmd.Parameters.AddWithValue("@idaccount_register", idaccount_register & "")
            cmd.Parameters.AddWithValue("@doc_date", as_of_date & "")
            dblBalance = CDbl(cmd.ExecuteScalar())
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation)
        Finally
            cmd.Dispose()
        End Try
        Return dblBalance
    End Function

    ''' <summary>
    ''' The category (client.idclient_category) of a client; 0 when none.
    ''' </summary>
    Function Get_ClientCategory(ByVal idclient As String) As Integer
        Dim ret As Integer = 0
        Dim cmd As New MySqlCommand
        Try
            cmd.Connection = myConn
            cmd.CommandText = "SELECT idclient_category FROM client WHERE idclient=@idclient"
            cmd.Parameters.AddWithValue("@idclient", idclient & "")
            Dim o As Object = cmd.ExecuteScalar()
            ' NULL or a missing client gives 0. A value CInt cannot convert throws, which also
            ' leaves 0.
            If o IsNot Nothing AndAlso Not IsDBNull(o) Then ret = CInt(o)
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation)
        Finally
            cmd.Dispose()
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' The dividend (or patronage refund) computation (dividend.iddividend) of a document
    ''' number; "" when none.
    ''' </summary>
    Function Get_DIV_iddividend(ByVal iddoc_num As String) As String
        Dim ret As String = ""
        Dim cmd As New MySqlCommand
        Try
            cmd.Connection = myConn
            ' When several computations share the document number, the one with the highest
            ' iddividend is returned.
            cmd.CommandText = "SELECT iddividend FROM dividend WHERE iddoc_num=@iddoc_num ORDER BY iddividend DESC LIMIT 1"
            cmd.Parameters.AddWithValue("@iddoc_num", iddoc_num & "")
            Dim o As Object = cmd.ExecuteScalar()
            If o IsNot Nothing AndAlso Not IsDBNull(o) Then ret = o.ToString
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation)
        Finally
            cmd.Dispose()
        End Try
        Return ret
    End Function

End Module
