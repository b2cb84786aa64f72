' Reads and writes named settings in the sys_variable table, and checks per-feature license keys
' against those settings over the shared connection Module1.myConn. GetVariableValues and
' SetVariableValues each run their own adapter and command and dispose them before returning.
' Every Check_License_Key_ function follows the same path. It asks the server to AES-encrypt a
' fixed feature word with a seed built from the client code, then hex-encodes the result. It then
' fetches the stored key through GetVariableValues and reports whether the two strings are equal.
' Errors are shown in a message box and swallowed, so callers only ever see Nothing or False.
Imports MySql.Data.MySqlClient
Module ModuleVariable
    ''' <summary>
    ''' Returns the stored variable_values text for one variable_name, or Nothing when no row
    ''' matches or the query fails. variable_name has no declared type, so it arrives as Object and
    ''' is passed to the parameter as given. The lookup is schema-qualified here, while
    ''' SetVariableValues uses the bare table name and so depends on the connection's current
    ''' database.
    ''' </summary>
    Function GetVariableValues(ByVal variable_name) As String
        Dim DT As New DataTable
        Dim SDA As New MySqlDataAdapter
        Dim SDC As New MySqlCommand
        Dim Retval As String = Nothing
        Try
            With SDC
                .Connection = Module1.myConn
                ' The name is bound as a parameter rather than concatenated, so quotes or other
                ' SQL characters in it are matched literally.
                .CommandText = "SELECT variable_values FROM pellebexdb.sys_variable WHERE variable_name=@variable_name"
                .Parameters.AddWithValue("@variable_name", variable_name)
                DT.Clear()
                SDA.SelectCommand = SDC
                ' The adapter runs the SELECT and loads every matching row into DT; Module1.myConn
                ' must already be usable, since the adapter reads through that shared connection.
                SDA.Fill(DT)
                With DT
                    If .Rows.Count > 0 Then
                        ' Only the first row is read, so if duplicate names exist the value
                        ' returned depends on the order the server returns them in. A database
                        ' NULL becomes an empty string through DBNull.ToString, not Nothing.
                        Retval = DT.Rows(0).Item("variable_values").ToString

                    End If
                End With
            End With
        Catch ex As Exception
            ' Any failure, such as a lost connection or a missing table, is reported to the user
            ' here and then dropped, leaving Retval as Nothing for the caller.
            MsgBox(ex.Message)
        Finally
            ' Disposal happens in Finally so the table, adapter and command are released on both
            ' the success and the error path; the shared connection itself is not closed.
            DT.Dispose()
            SDA.Dispose()
            SDC.Dispose()
        End Try
        Return Retval
    End Function
    ''' <summary>
    ''' Upserts one variable: it checks whether the name exists, then updates that row or inserts a
    ''' new one. It returns True once the write command has run without an exception and False after
    ''' any error. The count of affected rows is not checked, so an UPDATE that changes nothing
    ''' still returns True.
    ''' </summary>
    Function SetVariableValues(ByVal variable_name, ByVal variable_values) As Boolean
        Dim DT As New DataTable
        Dim SDA As New MySqlDataAdapter
        Dim SDC As New MySqlCommand
        Dim Retval As Boolean = False

        Try
            With SDC
                .Connection = Module1.myConn
                ' This existence check decides between UPDATE and INSERT. A name with several rows
                ' takes the UPDATE branch, and that branch rewrites every row with the name.
                .CommandText = "SELECT variable_values FROM sys_variable WHERE variable_name=@variable_name"
                .Parameters.AddWithValue("@variable_name", variable_name)
                DT.Clear()
                SDA.SelectCommand = SDC
                SDA.Fill(DT)
                With DT
                    If .Rows.Count > 0 Then
                        ' The same command object is reused, so the @variable_name parameter added
                        ' for the SELECT stays attached and feeds the WHERE clause here. Only
                        ' @variable_values has to be added, and it is added once in whichever
                        ' branch runs.
                        SDC.CommandText = "UPDATE sys_variable " & _
                            "SET variable_values=@variable_values " & _
                            "WHERE variable_name=@variable_name"
                        SDC.Parameters.AddWithValue("@variable_values", variable_values)
                        SDC.ExecuteNonQuery()
                    Else
                        ' A new name reaches this branch, and both columns are filled from the
                        ' parameters the command now holds.
                        SDC.CommandText = "INSERT INTO sys_variable(variable_name,variable_values)" & _
                            "VALUES(@variable_name,@variable_values)"
                        SDC.Parameters.AddWithValue("@variable_values", variable_values)
                        SDC.ExecuteNonQuery()

                    End If
                    ' This is reached from both branches once ExecuteNonQuery returns, so True
                    ' means the statement ran, not that a particular row count changed.
                    Retval = True
                End With
            End With
        Catch ex As Exception
            ' An exception from the SELECT or the write is reported and swallowed, and Retval
            ' stays False.
            MsgBox(ex.Message)
        Finally
            DT.Dispose()
            SDA.Dispose()
            SDC.Dispose()
        End Try
        Return Retval
    End Function
    ''' <summary>
    ''' Returns True when the hex key computed for the word 'ARA' equals the value stored under
    ''' licensekey_ara, and False otherwise or after any error. The functions below repeat this body
    ''' and differ only in the plaintext word and, in most cases, in the variable they read. A
    ''' change to the key scheme has to be made in each of them.
    ''' </summary>
    Function Check_License_Key_ARA() As Boolean
        Dim Retval As Boolean = False
        Dim myComm As New MySqlCommand
        Try
            Dim Actual_licensekey As String = Nothing
            Dim Registered_licensekey As String = Nothing
            ' this_year is a fixed string here, not derived from the clock, so the computed key
            ' stays the same from one run to the next for a given client code.
            Dim this_year As String = "4175"
            ' The client code comes from Module1.GetCustomerInfo. Whatever it returns for
            ' "client_code" becomes the first part of the encryption key, so a different client
            ' code yields a different expected key.
            Dim this_client As String = Module1.GetCustomerInfo("client_code")
            With myComm
                .Connection = Module1.myConn
                ' The encryption runs on the MySQL server, not in .NET. With the server's default
                ' ECB mode, aes_encrypt pads the plaintext to the next 16-byte boundary, and
                ' padding is always added. The three-byte 'ARA' becomes one 16-byte block, and
                ' hex() turns that into 32 uppercase hex digits.
                .CommandText = "SELECT hex(aes_encrypt('ARA',@license_seed)) as licensekey"
                ' The seed is the client code with this_year appended, joined by the & operator.
                ' For example, a client code "C01" gives the seed "C014175". It is passed as a
                ' parameter so the server does the concatenated-key encryption without string
                ' splicing in SQL.
                .Parameters.AddWithValue("@license_seed", this_client & this_year)
                Dim myDR As MySqlDataReader = .ExecuteReader()
                ' The SELECT has no FROM clause, so it yields exactly one row when it succeeds. If
                ' Read returns False, Actual_licensekey keeps its initial Nothing.
                If myDR.Read Then
                    Actual_licensekey = Trim(myDR.GetString("licensekey"))
                End If
                ' The reader must be closed before GetVariableValues runs, because that call
                ' issues another query on the same Module1.myConn. MySQL Connector/NET refuses a
                ' second command while a reader is still open on a connection.
                myDR.Close()

                ' The expected key is whatever SetVariableValues or another writer last stored
                ' under this name. If no row exists, GetVariableValues returns Nothing.
                Registered_licensekey = GetVariableValues("licensekey_ara")
                ' The check is a plain string equality, so the stored text must match the server's
                ' hex output character for character, including its uppercase letters, with no
                ' surrounding spaces on the stored side. Trim is applied only to the computed
                ' value.
                If Actual_licensekey = Registered_licensekey Then
                    Retval = True
                End If

            End With
        Catch ex As Exception
            ' Errors from the key query or the settings lookup are reported here, and the function
            ' returns False because Retval was never set.
            MsgBox(ex.Message)
        Finally
            myComm.Dispose()
        End Try
        Return Retval
    End Function
    ''' <summary>
    ''' Computes the key for 'MEMBERLEDGER' and compares it with licensekey_memberledger. The word
    ''' has 12 bytes, which pad to one 16-byte block, so a matching stored value is 32 hex digits.
    ''' </summary>
    Function Check_License_Key_MemberLedger() As Boolean
        Dim Retval As Boolean = False
        Dim myComm As New MySqlCommand
        Try
            Dim Actual_licensekey As String = Nothing
            Dim Registered_licensekey As String = Nothing
            Dim this_year As String = "4175"
            Dim this_client As String = Module1.GetCustomerInfo("client_code")
            With myComm
                .Connection = Module1.myConn
                .CommandText = "SELECT hex(aes_encrypt('MEMBERLEDGER',@license_seed)) as licensekey"
                .Parameters.AddWithValue("@license_seed", this_client & this_year)
                Dim myDR As MySqlDataReader = .ExecuteReader()
                If myDR.Read Then
                    Actual_licensekey = Trim(myDR.GetString("licensekey"))
                End If
                myDR.Close()

                Registered_licensekey = GetVariableValues("licensekey_memberledger")
                If Actual_licensekey = Registered_licensekey Then
                    Retval = True
                End If

            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myComm.Dispose()
        End Try
        Return Retval
    End Function
    ''' <summary>
    ''' Checks 'DAILYLOAN' against licensekey_dailyloan. Its 9 bytes fit in one padded block, so the
    ''' stored key must be 32 hex digits long to have any chance of matching.
    ''' </summary>
    Function Check_License_Key_DailyLoanReport() As Boolean
        Dim Retval As Boolean = False
        Dim myComm As New MySqlCommand
        Try
            Dim Actual_licensekey As String = Nothing
            Dim Registered_licensekey As String = Nothing
            Dim this_year As String = "4175"
            Dim this_client As String = Module1.GetCustomerInfo("client_code")
            With myComm
                .Connection = Module1.myConn
                .CommandText = "SELECT hex(aes_encrypt('DAILYLOAN',@license_seed)) as licensekey"
                .Parameters.AddWithValue("@license_seed", this_client & this_year)
                Dim myDR As MySqlDataReader = .ExecuteReader()
                If myDR.Read Then
                    Actual_licensekey = Trim(myDR.GetString("licensekey"))
                End If
                myDR.Close()

                Registered_licensekey = GetVariableValues("licensekey_dailyloan")
                If Actual_licensekey = Registered_licensekey Then
                    Retval = True
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myComm.Dispose()
        End Try
        Return Retval
    End Function
    ''' <summary>
    ''' Checks 'GLDETAILED' against licensekey_gldetailed. Its 10 bytes pad to 16, giving a 32-digit
    ''' hex key; the seed uses the same client code plus fixed suffix as every other check here.
    ''' </summary>
    Function Check_License_Key_GLDetailed() As Boolean
        Dim Retval As Boolean = False
        Dim myComm As New MySqlCommand
        Try
            Dim Actual_licensekey As String = Nothing
            Dim Registered_licensekey As String = Nothing
            Dim this_year As String = "4175"
            Dim this_client As String = Module1.GetCustomerInfo("client_code")
            With myComm
                .Connection = Module1.myConn
                .CommandText = "SELECT hex(aes_encrypt('GLDETAILED',@license_seed)) as licensekey"
                .Parameters.AddWithValue("@license_seed", this_client & this_year)
                Dim myDR As MySqlDataReader = .ExecuteReader()
                If myDR.Read Then
                    Actual_licensekey = Trim(myDR.GetString("licensekey"))
                End If
                myDR.Close()

                Registered_licensekey = GetVariableValues("licensekey_gldetailed")
                If Actual_licensekey = Registered_licensekey Then
                    Retval = True
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myComm.Dispose()
        End Try
        Return Retval
    End Function
    ''' <summary>
    ''' Checks 'VERIFICATION5' against licensekey_verification5. Its 13 bytes still fit one block,
    ''' so the key is 32 hex digits, and it differs from the VERIFICATION8 key only because one
    ''' plaintext byte differs.
    ''' </summary>
    Function Check_License_Key_Verification5() As Boolean
        Dim Retval As Boolean = False
        Dim myComm As New MySqlCommand
        Try
            Dim Actual_licensekey As String = Nothing
            Dim Registered_licensekey As String = Nothing
            Dim this_year As String = "4175"
            Dim this_client As String = Module1.GetCustomerInfo("client_code")
            With myComm
                .Connection = Module1.myConn
                .CommandText = "SELECT hex(aes_encrypt('VERIFICATION5',@license_seed)) as licensekey"
                .Parameters.AddWithValue("@license_seed", this_client & this_year)
                Dim myDR As MySqlDataReader = .ExecuteReader()
                If myDR.Read Then
                    Actual_licensekey = Trim(myDR.GetString("licensekey"))
                End If
                myDR.Close()

                Registered_licensekey = GetVariableValues("licensekey_verification5")
                If Actual_licensekey = Registered_licensekey Then
                    Retval = True
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myComm.Dispose()
        End Try
        Return Retval
    End Function
    ''' <summary>
    ''' Checks 'VERIFICATION8' against licensekey_verification8. The key is 32 hex digits, and
    ''' because ECB encrypts the single block as a whole, changing the last character from 5 to 8
    ''' changes the entire hex output.
    ''' </summary>
    Function Check_License_Key_Verification8() As Boolean
        Dim Retval As Boolean = False
        Dim myComm As New MySqlCommand
        Try
            Dim Actual_licensekey As String = Nothing
            Dim Registered_licensekey As String = Nothing
            Dim this_year As String = "4175"
            Dim this_client As String = Module1.GetCustomerInfo("client_code")
            With myComm
                .Connection = Module1.myConn
                .CommandText = "SELECT hex(aes_encrypt('VERIFICATION8',@license_seed)) as licensekey"
                .Parameters.AddWithValue("@license_seed", this_client & this_year)
                Dim myDR As MySqlDataReader = .ExecuteReader()
                If myDR.Read Then
                    Actual_licensekey = Trim(myDR.GetString("licensekey"))
                End If
                myDR.Close()

                Registered_licensekey = GetVariableValues("licensekey_verification8")
                If Actual_licensekey = Registered_licensekey Then
                    Retval = True
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myComm.Dispose()
        End Try
        Return Retval
    End Function
    ''' <summary>
    ''' Checks 'HOLDOUT' against licensekey_withdrawalholdout. Seven bytes receive nine bytes of
    ''' padding to fill one block, so the result is 32 hex digits.
    ''' </summary>
    Function Check_License_Key_WithdrawalHoldOut() As Boolean
        Dim Retval As Boolean = False
        Dim myComm As New MySqlCommand
        Try
            Dim Actual_licensekey As String = Nothing
            Dim Registered_licensekey As String = Nothing
            Dim this_year As String = "4175"
            Dim this_client As String = Module1.GetCustomerInfo("client_code")
            With myComm
                .Connection = Module1.myConn
                .CommandText = "SELECT hex(aes_encrypt('HOLDOUT',@license_seed)) as licensekey"
                .Parameters.AddWithValue("@license_seed", this_client & this_year)
                Dim myDR As MySqlDataReader = .ExecuteReader()
                If myDR.Read Then
                    Actual_licensekey = Trim(myDR.GetString("licensekey"))
                End If
                myDR.Close()

                Registered_licensekey = GetVariableValues("licensekey_withdrawalholdout")
                If Actual_licensekey = Registered_licensekey Then
                    Retval = True
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myComm.Dispose()
        End Try
        Return Retval
    End Function
    ''' <summary>
    ''' Checks 'HOLDOUT2' against licensekey_withdrawalholdout2. Adding the trailing 2 changes both
    ''' the plaintext and the padding bytes, so its key shares nothing predictable with the HOLDOUT
    ''' key even though both are 32 digits.
    ''' </summary>
    Function Check_License_Key_WithdrawalHoldOut2() As Boolean
        Dim Retval As Boolean = False
        Dim myComm As New MySqlCommand
        Try
            Dim Actual_licensekey As String = Nothing
            Dim Registered_licensekey As String = Nothing
            Dim this_year As String = "4175"
            Dim this_client As String = Module1.GetCustomerInfo("client_code")
            With myComm
                .Connection = Module1.myConn
                .CommandText = "SELECT hex(aes_encrypt('HOLDOUT2',@license_seed)) as licensekey"
                .Parameters.AddWithValue("@license_seed", this_client & this_year)
                Dim myDR As MySqlDataReader = .ExecuteReader()
                If myDR.Read Then
                    Actual_licensekey = Trim(myDR.GetString("licensekey"))
                End If
                myDR.Close()

                Registered_licensekey = GetVariableValues("licensekey_withdrawalholdout2")
                If Actual_licensekey = Registered_licensekey Then
                    Retval = True
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myComm.Dispose()
        End Try
        Return Retval
    End Function

    ''' <summary>
    ''' Encrypts 'INDIVIDUALHOLDOUT', which is 17 bytes, past one 16-byte block. It pads to 32
    ''' bytes, so the computed key is 64 hex digits rather than 32.
    ''' </summary>
    Function Check_License_Key_WithdrawalIndividualHoldOut() As Boolean
        Dim Retval As Boolean = False
        Dim myComm As New MySqlCommand
        Try
            Dim Actual_licensekey As String = Nothing
            Dim Registered_licensekey As String = Nothing
            Dim this_year As String = "4175"
            Dim this_client As String = Module1.GetCustomerInfo("client_code")
            With myComm
                .Connection = Module1.myConn
                .CommandText = "SELECT hex(aes_encrypt('INDIVIDUALHOLDOUT',@license_seed)) as licensekey"
                .Parameters.AddWithValue("@license_seed", this_client & this_year)
                Dim myDR As MySqlDataReader = .ExecuteReader()
                If myDR.Read Then
                    Actual_licensekey = Trim(myDR.GetString("licensekey"))
                End If
                myDR.Close()

                Registered_licensekey = GetVariableValues("licensekey_withdrawalholdout")
                If Actual_licensekey = Registered_licensekey Then
                    Retval = True
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myComm.Dispose()
        End Try
        Return Retval
    End Function
    ''' <summary>
    ''' Checks 'ORREPRINT' against licensekey_orreprint. Its 9 bytes make one padded block, so a
    ''' valid stored key is 32 hex digits.
    ''' </summary>
    Function Check_License_Key_ORReprint() As Boolean
        Dim Retval As Boolean = False
        Dim myComm As New MySqlCommand
        Try
            Dim Actual_licensekey As String = Nothing
            Dim Registered_licensekey As String = Nothing
            Dim this_year As String = "4175"
            Dim this_client As String = Module1.GetCustomerInfo("client_code")
            With myComm
                .Connection = Module1.myConn
                .CommandText = "SELECT hex(aes_encrypt('ORREPRINT',@license_seed)) as licensekey"
                .Parameters.AddWithValue("@license_seed", this_client & this_year)
                Dim myDR As MySqlDataReader = .ExecuteReader()
                If myDR.Read Then
                    Actual_licensekey = Trim(myDR.GetString("licensekey"))
                End If
                myDR.Close()

                Registered_licensekey = GetVariableValues("licensekey_orreprint")
                If Actual_licensekey = Registered_licensekey Then
                    Retval = True
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myComm.Dispose()
        End Try
        Return Retval
    End Function
    ''' <summary>
    ''' Encrypts 'CHECKSORT', 9 bytes in one padded block, giving a 32-digit hex key that is then
    ''' compared against the stored value read below.
    ''' </summary>
    Function Check_License_Key_CVMonthlyCheckSort() As Boolean
        Dim Retval As Boolean = False
        Dim myComm As New MySqlCommand
        Try
            Dim Actual_licensekey As String = Nothing
            Dim Registered_licensekey As String = Nothing
            Dim this_year As String = "4175"
            Dim this_client As String = Module1.GetCustomerInfo("client_code")
            With myComm
                .Connection = Module1.myConn
                .CommandText = "SELECT hex(aes_encrypt('CHECKSORT',@license_seed)) as licensekey"
                .Parameters.AddWithValue("@license_seed", this_client & this_year)
                Dim myDR As MySqlDataReader = .ExecuteReader()
                If myDR.Read Then
                    Actual_licensekey = Trim(myDR.GetString("licensekey"))
                End If
                myDR.Close()

                Registered_licensekey = GetVariableValues("licensekey_withdrawalholdout")
                If Actual_licensekey = Registered_licensekey Then
                    Retval = True
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myComm.Dispose()
        End Try
        Return Retval
    End Function
    ''' <summary>
    ''' Checks 'CONSOLIDATEDINCOME' against licensekey_consolidatedincome. At 18 bytes it spills
    ''' into a second block: 18 bytes pad to 32, so the key is 64 hex digits.
    ''' </summary>
    Function Check_License_Key_ConsolidatedStatementIncome() As Boolean
        Dim Retval As Boolean = False
        Dim myComm As New MySqlCommand
        Try
            Dim Actual_licensekey As String = Nothing
            Dim Registered_licensekey As String = Nothing
            Dim this_year As String = "4175"
            Dim this_client As String = Module1.GetCustomerInfo("client_code")
            With myComm
                .Connection = Module1.myConn
                .CommandText = "SELECT hex(aes_encrypt('CONSOLIDATEDINCOME',@license_seed)) as licensekey"
                .Parameters.AddWithValue("@license_seed", this_client & this_year)
                Dim myDR As MySqlDataReader = .ExecuteReader()
                If myDR.Read Then
                    Actual_licensekey = Trim(myDR.GetString("licensekey"))
                End If
                myDR.Close()

                Registered_licensekey = GetVariableValues("licensekey_consolidatedincome")
                If Actual_licensekey = Registered_licensekey Then
                    Retval = True
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myComm.Dispose()
        End Try
        Return Retval
    End Function
    ''' <summary>
    ''' Checks 'CONSOLIDATEDFINANCIAL' against licensekey_consolidatedfinancial. Its 21 bytes pad to
    ''' 32, so the stored value must be 64 hex digits. The first block is the same as for
    ''' CONSOLIDATEDINCOME only if the first 16 plaintext bytes match, which they do, so both keys
    ''' start with the same 32 digits.
    ''' </summary>
    Function Check_License_Key_ConsolidatedStatementFinancial() As Boolean
        Dim Retval As Boolean = False
        Dim myComm As New MySqlCommand
        Try
            Dim Actual_licensekey As String = Nothing
            Dim Registered_licensekey As String = Nothing
            Dim this_year As String = "4175"
            Dim this_client As String = Module1.GetCustomerInfo("client_code")
            With myComm
                .Connection = Module1.myConn
                .CommandText = "SELECT hex(aes_encrypt('CONSOLIDATEDFINANCIAL',@license_seed)) as licensekey"
                .Parameters.AddWithValue("@license_seed", this_client & this_year)
                Dim myDR As MySqlDataReader = .ExecuteReader()
                If myDR.Read Then
                    Actual_licensekey = Trim(myDR.GetString("licensekey"))
                End If
                myDR.Close()

                Registered_licensekey = GetVariableValues("licensekey_consolidatedfinancial")
                If Actual_licensekey = Registered_licensekey Then
                    Retval = True
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myComm.Dispose()
        End Try
        Return Retval
    End Function
    ''' <summary>
    ''' Checks 'ACCOUNTBALANCEGENDER' against licensekey_accountbalancewithgender. It is 20 bytes,
    ''' padded to 32, so the expected key is 64 hex digits; the stored variable name and the
    ''' plaintext word are spelled differently, and only the code's spelling counts.
    ''' </summary>
    Function Check_License_Key_AccountBalanceWithGender() As Boolean
        Dim Retval As Boolean = False
        Dim myComm As New MySqlCommand
        Try
            Dim Actual_licensekey As String = Nothing
            Dim Registered_licensekey As String = Nothing
            Dim this_year As String = "4175"
            Dim this_client As String = Module1.GetCustomerInfo("client_code")
            With myComm
                .Connection = Module1.myConn
                .CommandText = "SELECT hex(aes_encrypt('ACCOUNTBALANCEGENDER',@license_seed)) as licensekey"
                .Parameters.AddWithValue("@license_seed", this_client & this_year)
                Dim myDR As MySqlDataReader = .ExecuteReader()
                If myDR.Read Then
                    Actual_licensekey = Trim(myDR.GetString("licensekey"))
                End If
                myDR.Close()

                Registered_licensekey = GetVariableValues("licensekey_accountbalancewithgender")
                If Actual_licensekey = Registered_licensekey Then
                    Retval = True
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myComm.Dispose()
        End Try
        Return Retval
    End Function
    ''' <summary>
    ''' Checks 'ITEMIZEDSCHEDASSETS2' against licensekey_itemizedschedassets. The plaintext ends in
    ''' 2 while the variable name does not, and the stored key must be the encryption of the 20-byte
    ''' word as written, 64 hex digits after padding to 32 bytes.
    ''' </summary>
    Function Check_License_Key_ItemizedScheduleOfAssets() As Boolean
        Dim Retval As Boolean = False
        Dim myComm As New MySqlCommand
        Try
            Dim Actual_licensekey As String = Nothing
            Dim Registered_licensekey As String = Nothing
            Dim this_year As String = "4175"
            Dim this_client As String = Module1.GetCustomerInfo("client_code")
            With myComm
                .Connection = Module1.myConn
                .CommandText = "SELECT hex(aes_encrypt('ITEMIZEDSCHEDASSETS2',@license_seed)) as licensekey"
                .Parameters.AddWithValue("@license_seed", this_client & this_year)
                Dim myDR As MySqlDataReader = .ExecuteReader()
                If myDR.Read Then
                    Actual_licensekey = Trim(myDR.GetString("licensekey"))
                End If
                myDR.Close()

                Registered_licensekey = GetVariableValues("licensekey_itemizedschedassets")
                If Actual_licensekey = Registered_licensekey Then
                    Retval = True
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myComm.Dispose()
        End Try
        Return Retval
    End Function
    ''' <summary>
    ''' Checks 'FCYEARLYCOMP' against licensekey_fcyearlycomparative. The short 12-byte word, not
    ''' the longer variable name, is what gets encrypted, producing 32 hex digits.
    ''' </summary>
    Function Check_License_Key_FCYearlyComparative() As Boolean
        Dim Retval As Boolean = False
        Dim myComm As New MySqlCommand
        Try
            Dim Actual_licensekey As String = Nothing
            Dim Registered_licensekey As String = Nothing
            Dim this_year As String = "4175"
            Dim this_client As String = Module1.GetCustomerInfo("client_code")
            With myComm
                .Connection = Module1.myConn
                .CommandText = "SELECT hex(aes_encrypt('FCYEARLYCOMP',@license_seed)) as licensekey"
                .Parameters.AddWithValue("@license_seed", this_client & this_year)
                Dim myDR As MySqlDataReader = .ExecuteReader()
                If myDR.Read Then
                    Actual_licensekey = Trim(myDR.GetString("licensekey"))
                End If
                myDR.Close()

                Registered_licensekey = GetVariableValues("licensekey_fcyearlycomparative")
                If Actual_licensekey = Registered_licensekey Then
                    Retval = True
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myComm.Dispose()
        End Try
        Return Retval
    End Function
    ''' <summary>
    ''' Checks 'UNPOSTED' against licensekey_unposted. Eight bytes pad to one block, giving 32 hex
    ''' digits; as in every check, a failed query leaves the result False.
    ''' </summary>
    Function Check_License_Key_UnpostedTransaction() As Boolean
        Dim Retval As Boolean = False
        Dim myComm As New MySqlCommand
        Try
            Dim Actual_licensekey As String = Nothing
            Dim Registered_licensekey As String = Nothing
            Dim this_year As String = "4175"
            Dim this_client As String = Module1.GetCustomerInfo("client_code")
            With myComm
                .Connection = Module1.myConn
                .CommandText = "SELECT hex(aes_encrypt('UNPOSTED',@license_seed)) as licensekey"
                .Parameters.AddWithValue("@license_seed", this_client & this_year)
                Dim myDR As MySqlDataReader = .ExecuteReader()
                If myDR.Read Then
                    Actual_licensekey = Trim(myDR.GetString("licensekey"))
                End If
                myDR.Close()

                Registered_licensekey = GetVariableValues("licensekey_unposted")
                If Actual_licensekey = Registered_licensekey Then
                    Retval = True
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myComm.Dispose()
        End Try
        Return Retval
    End Function
    ''' <summary>
    ''' Checks 'MATUREDLOANS' against licensekey_maturedloans. Its 12 bytes occupy the first 12
    ''' positions of the block, and padding fills the remaining 4, giving a 32-digit key.
    ''' </summary>
    Function Check_License_Key_MaturedLoans() As Boolean
        Dim Retval As Boolean = False
        Dim myComm As New MySqlCommand
        Try
            Dim Actual_licensekey As String = Nothing
            Dim Registered_licensekey As String = Nothing
            Dim this_year As String = "4175"
            Dim this_client As String = Module1.GetCustomerInfo("client_code")
            With myComm
                .Connection = Module1.myConn
                .CommandText = "SELECT hex(aes_encrypt('MATUREDLOANS',@license_seed)) as licensekey"
                .Parameters.AddWithValue("@license_seed", this_client & this_year)
                Dim myDR As MySqlDataReader = .ExecuteReader()
                If myDR.Read Then
                    Actual_licensekey = Trim(myDR.GetString("licensekey"))
                End If
                myDR.Close()

                Registered_licensekey = GetVariableValues("licensekey_maturedloans")
                If Actual_licensekey = Registered_licensekey Then
                    Retval = True
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myComm.Dispose()
        End Try
        Return Retval
    End Function
    ''' <summary>
    ''' Checks 'MATUREDLOANSALL' against licensekey_maturedloansall. At 15 bytes it is the longest
    ''' word that still fits one block with one padding byte; a 16-byte word would need a second,
    ''' full padding block and 64 digits.
    ''' </summary>
    Function Check_License_Key_MaturedLoansAll() As Boolean
        Dim Retval As Boolean = False
        Dim myComm As New MySqlCommand
        Try
            Dim Actual_licensekey As String = Nothing
            Dim Registered_licensekey As String = Nothing
            Dim this_year As String = "4175"
            Dim this_client As String = Module1.GetCustomerInfo("client_code")
            With myComm
                .Connection = Module1.myConn
                .CommandText = "SELECT hex(aes_encrypt('MATUREDLOANSALL',@license_seed)) as licensekey"
                .Parameters.AddWithValue("@license_seed", this_client & this_year)
                Dim myDR As MySqlDataReader = .ExecuteReader()
                If myDR.Read Then
                    Actual_licensekey = Trim(myDR.GetString("licensekey"))
                End If
                myDR.Close()

                Registered_licensekey = GetVariableValues("licensekey_maturedloansall")
                If Actual_licensekey = Registered_licensekey Then
                    Retval = True
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myComm.Dispose()
        End Try
        Return Retval
    End Function
    ''' <summary>
    ''' Checks 'NODEDUCTIONS' against licensekey_nodeductions. The 12-byte word pads to 16, so the
    ''' hex key is 32 digits.
    ''' </summary>
    Function Check_License_Key_NoDeductions() As Boolean
        Dim Retval As Boolean = False
        Dim myComm As New MySqlCommand
        Try
            Dim Actual_licensekey As String = Nothing
            Dim Registered_licensekey As String = Nothing
            Dim this_year As String = "4175"
            Dim this_client As String = Module1.GetCustomerInfo("client_code")
            With myComm
                .Connection = Module1.myConn
                .CommandText = "SELECT hex(aes_encrypt('NODEDUCTIONS',@license_seed)) as licensekey"
                .Parameters.AddWithValue("@license_seed", this_client & this_year)
                Dim myDR As MySqlDataReader = .ExecuteReader()
                If myDR.Read Then
                    Actual_licensekey = Trim(myDR.GetString("licensekey"))
                End If
                myDR.Close()

                Registered_licensekey = GetVariableValues("licensekey_nodeductions")
                If Actual_licensekey = Registered_licensekey Then
                    Retval = True
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myComm.Dispose()
        End Try
        Return Retval
    End Function
    ''' <summary>
    ''' Checks 'UNDERDEDUCTIONS' against licensekey_underdeductions. Like MATUREDLOANSALL it is 15
    ''' bytes, so it fits one block and yields 32 hex digits.
    ''' </summary>
    Function Check_License_Key_UnderDeductions() As Boolean
        Dim Retval As Boolean = False
        Dim myComm As New MySqlCommand
        Try
            Dim Actual_licensekey As String = Nothing
            Dim Registered_licensekey As String = Nothing
            Dim this_year As String = "4175"
            Dim this_client As String = Module1.GetCustomerInfo("client_code")
            With myComm
                .Connection = Module1.myConn
                .CommandText = "SELECT hex(aes_encrypt('UNDERDEDUCTIONS',@license_seed)) as licensekey"
                .Parameters.AddWithValue("@license_seed", this_client & this_year)
                Dim myDR As MySqlDataReader = .ExecuteReader()
                If myDR.Read Then
                    Actual_licensekey = Trim(myDR.GetString("licensekey"))
                End If
                myDR.Close()

                Registered_licensekey = GetVariableValues("licensekey_underdeductions")
                If Actual_licensekey = Registered_licensekey Then
                    Retval = True
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myComm.Dispose()
        End Try
        Return Retval
    End Function
    ''' <summary>
    ''' Checks 'OVERDEDUCTIONS' against licensekey_overdeductions. Fourteen bytes get two padding
    ''' bytes to fill one block, and the result is 32 hex digits.
    ''' </summary>
    Function Check_License_Key_OverDeductions() As Boolean
        Dim Retval As Boolean = False
        Dim myComm As New MySqlCommand
        Try
            Dim Actual_licensekey As String = Nothing
            Dim Registered_licensekey As String = Nothing
            Dim this_year As String = "4175"
            Dim this_client As String = Module1.GetCustomerInfo("client_code")
            With myComm
                .Connection = Module1.myConn
                .CommandText = "SELECT hex(aes_encrypt('OVERDEDUCTIONS',@license_seed)) as licensekey"
                .Parameters.AddWithValue("@license_seed", this_client & this_year)
                Dim myDR As MySqlDataReader = .ExecuteReader()
                If myDR.Read Then
                    Actual_licensekey = Trim(myDR.GetString("licensekey"))
                End If
                myDR.Close()

                Registered_licensekey = GetVariableValues("licensekey_overdeductions")
                If Actual_licensekey = Registered_licensekey Then
                    Retval = True
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myComm.Dispose()
        End Try
        Return Retval
    End Function
    ''' <summary>
    ''' Checks 'NOMOVEMENT' against licensekey_nomovement. The 10-byte word pads to 16, so a valid
    ''' stored key is 32 hex digits.
    ''' </summary>
    Function Check_License_Key_NoMovement() As Boolean
        Dim Retval As Boolean = False
        Dim myComm As New MySqlCommand
        Try
            Dim Actual_licensekey As String = Nothing
            Dim Registered_licensekey As String = Nothing
            Dim this_year As String = "4175"
            Dim this_client As String = Module1.GetCustomerInfo("client_code")
            With myComm
                .Connection = Module1.myConn
                .CommandText = "SELECT hex(aes_encrypt('NOMOVEMENT',@license_seed)) as licensekey"
                .Parameters.AddWithValue("@license_seed", this_client & this_year)
                Dim myDR As MySqlDataReader = .ExecuteReader()
                If myDR.Read Then
                    Actual_licensekey = Trim(myDR.GetString("licensekey"))
                End If
                myDR.Close()

                Registered_licensekey = GetVariableValues("licensekey_nomovement")
                If Actual_licensekey = Registered_licensekey Then
                    Retval = True
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myComm.Dispose()
        End Try
        Return Retval
    End Function
    ''' <summary>
    ''' Checks 'BANKRECON' against licensekey_bankrecon. Nine bytes pad to one 16-byte block, giving
    ''' 32 hex digits, compared exactly with the stored text.
    ''' </summary>
    Function Check_License_Key_BankRecon() As Boolean
        Dim Retval As Boolean = False
        Dim myComm As New MySqlCommand
        Try
            Dim Actual_licensekey As String = Nothing
            Dim Registered_licensekey As String = Nothing
            Dim this_year As String = "4175"
            Dim this_client As String = Module1.GetCustomerInfo("client_code")
            With myComm
                .Connection = Module1.myConn
                .CommandText = "SELECT hex(aes_encrypt('BANKRECON',@license_seed)) as licensekey"
                .Parameters.AddWithValue("@license_seed", this_client & this_year)
                Dim myDR As MySqlDataReader = .ExecuteReader()
                If myDR.Read Then
                    Actual_licensekey = Trim(myDR.GetString("licensekey"))
                End If
                myDR.Close()

                Registered_licensekey = GetVariableValues("licensekey_bankrecon")
                If Actual_licensekey = Registered_licensekey Then
                    Retval = True
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myComm.Dispose()
        End Try
        Return Retval
    End Function
    ''' <summary>
    ''' Checks 'CLIENTLISTALLFIELDS' against licensekey_clientlistallfields. At 19 bytes it needs
    ''' two blocks, 32 bytes after padding, so the key is 64 hex digits.
    ''' </summary>
    Function Check_License_Key_ClientListAllFields() As Boolean
        Dim Retval As Boolean = False
        Dim myComm As New MySqlCommand
        Try
            Dim Actual_licensekey As String = Nothing
            Dim Registered_licensekey As String = Nothing
            Dim this_year As String = "4175"
            Dim this_client As String = Module1.GetCustomerInfo("client_code")
            With myComm
                .Connection = Module1.myConn
                .CommandText = "SELECT hex(aes_encrypt('CLIENTLISTALLFIELDS',@license_seed)) as licensekey"
                .Parameters.AddWithValue("@license_seed", this_client & this_year)
                Dim myDR As MySqlDataReader = .ExecuteReader()
                If myDR.Read Then
                    Actual_licensekey = Trim(myDR.GetString("licensekey"))
                End If
                ' The reader is closed before the settings lookup for the same reason as in each
                ' check above, since both use Module1.myConn.
                myDR.Close()

                Registered_licensekey = GetVariableValues("licensekey_clientlistallfields")
                If Actual_licensekey = Registered_licensekey Then
                    Retval = True
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Disposing the command in Finally releases it whether the check passed, failed or
            ' threw; the shared connection stays open for other callers.
            myComm.Dispose()
        End Try
        Return Retval
    End Function
End Module
