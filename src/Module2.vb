Imports MySql.Data.MySqlClient

''' <summary>
''' Look-ups of the current user's rights, of chart-of-accounts entries and of free document
''' numbers, shared by the transaction, loan and setup forms.
''' </summary>
Public Module Module2

    ''' <summary>
    ''' True when the user may add and change records in the given part of the program: an
    ''' admin always may; other users need a user_access row for that access name in the current
    ''' project with add_right set.
    ''' </summary>
    Public Function GetAddRight(ByVal idusers As String, ByVal access As String) As Boolean
        Dim ret As Boolean = False
        Dim dt As New DataTable
        Dim da As New MySqlDataAdapter
        Dim cmd As New MySqlCommand
        Try
            If gbAdminStatus Then Return True
            cmd.Connection = myConn
            cmd.CommandText = "SELECT u.add_right FROM user_access u JOIN access a ON u.idaccess=a.idaccess " & _
                              "WHERE u.idusers=@idusers AND u.idproject=@idproject AND a.access=@access"
            cmd.Parameters.AddWithValue("@idusers", idusers & "")
            cmd.Parameters.AddWithValue("@idproject", ProjectID)
            cmd.Parameters.AddWithValue("@access", access & "")
            da.SelectCommand = cmd
            da.Fill(dt)
            For Each row As DataRow In dt.Rows
                If Not IsDBNull(row("add_right")) AndAlso CBool(row("add_right")) Then ret = True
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
    ''' The gl4 entry with its flags and the codes (ids) of the interest, service fee, fines and
    ''' interest receivable accounts that go with it. Empty fields when it is not found.
    ''' </summary>
    Public Function GetGLCodeName(ByVal idgl4 As String) As GL_INFO
        Dim info As New GL_INFO
        Dim dt As New DataTable
        Dim da As New MySqlDataAdapter
        Dim cmd As New MySqlCommand
        Try
            cmd.Connection = myConn
            cmd.CommandText = "SELECT idgl4, gl4_code, gl4_name, short_name, debit, subsidiary, account, interest, interest_dim, " & _
                              "interest_receivable, service, service_dim, fines FROM gl4 WHERE idgl4=@idgl4"
            cmd.Parameters.AddWithValue("@idgl4", idgl4 & "")
            da.SelectCommand = cmd
            da.Fill(dt)
            If dt.Rows.Count > 0 Then
                With dt.Rows(0)
                    info.idgl4 = .Item("idgl4").ToString
                    info.gl4_code = .Item("gl4_code").ToString
                    info.gl4_name = .Item("gl4_name").ToString
                    info.short_name = .Item("short_name").ToString
                    info.debit = ToBool(.Item("debit"))
                    info.subsidiary = ToBool(.Item("subsidiary"))
                    info.account = ToBool(.Item("account"))
                    info.interest_code = .Item("interest").ToString
                    info.interest_code_dim = .Item("interest_dim").ToString
                    info.interest_receivable_code = .Item("interest_receivable").ToString
                    info.service_code = .Item("service").ToString
                    info.service_code_dim = .Item("service_dim").ToString
                    info.fines_code = .Item("fines").ToString
                End With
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
    ''' As GetGLCodeName, with the diminishing-balance interest and service fee accounts in
    ''' interest_code and service_code.
    ''' </summary>
    Public Function GetGLCodeName_Diminishing(ByVal idgl4 As String) As GL_INFO
        Dim info As GL_INFO = GetGLCodeName(idgl4)
        info.interest_code = info.interest_code_dim
        info.service_code = info.service_code_dim
        Return info
    End Function

    ''' <summary>
    ''' Takes the lowest unused document number of the given document type in the current
    ''' project and marks it used. idaccount_register holds its iddoc_num, doc_num its number;
    ''' both stay Nothing when none is free.
    ''' </summary>
    Public Function GetAvailableAccountDoc(ByVal iddoc_type As String) As ACCOUNT_REGISTER_ITEMS
        Dim doc As New ACCOUNT_REGISTER_ITEMS
        Dim dt As New DataTable
        Dim da As New MySqlDataAdapter
        Dim cmd As New MySqlCommand
        Try
            cmd.Connection = myConn
            cmd.CommandText = "SELECT iddoc_num, doc_num FROM doc_num WHERE idproject=@idproject AND iddoc_type=@iddoc_type AND used='0' ORDER BY iddoc_num LIMIT 1"
            cmd.Parameters.AddWithValue("@idproject", ProjectID)
            cmd.Parameters.AddWithValue("@iddoc_type", iddoc_type & "")
            da.SelectCommand = cmd
            da.Fill(dt)
            If dt.Rows.Count > 0 Then
                doc.idaccount_register = dt.Rows(0)("iddoc_num").ToString
                doc.doc_num = dt.Rows(0)("doc_num").ToString
                cmd.CommandText = "UPDATE doc_num SET used='1' WHERE iddoc_num=@iddoc_num"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@iddoc_num", doc.idaccount_register)
                cmd.ExecuteNonQuery()
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation)
        Finally
            dt.Dispose()
            da.Dispose()
            cmd.Dispose()
        End Try
        Return doc
    End Function

    ''' <summary>
    ''' The folder for backups (sys_variable backup_location); the default folder when none is set.
    ''' </summary>
    Public Function GetBackupLocation() As String
        Dim sLocation As String = GetVariableValues("backup_location")
        If sLocation = Nothing Then Return gsBackupLocation
        Return sLocation
    End Function

    ' Bit, tinyint and text columns all come back as a Boolean; NULL is False.
    Friend Function ToBool(ByVal value As Object) As Boolean
        If value Is Nothing OrElse IsDBNull(value) Then Return False
        If TypeOf value Is Boolean Then Return CBool(value)
        If TypeOf value Is Byte() Then Return CType(value, Byte()).Length > 0 AndAlso CType(value, Byte())(0) <> 0
        Dim s As String = value.ToString.Trim
        If s = "" Then Return False
        If IsNumeric(s) Then Return CDbl(s) <> 0
        Return s.ToLower = "true"
    End Function

End Module
