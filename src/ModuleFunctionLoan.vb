Imports MySql.Data.MySqlClient

''' <summary>
''' Look-ups on loans, their amortization schedules and the documents (check vouchers) that go
''' with them, shared by the loan application and transaction forms.
''' </summary>
Public Module ModuleFunctionLoan

    ''' <summary>
    ''' How many transactions use the document number; 0 when none (or on error).
    ''' </summary>
    Public Function Check_DocNum_Exist_Doc_Num(ByVal iddoc_num As String) As Integer
        Dim ret As Integer = 0
        Dim cmd As New MySqlCommand
        Try
            cmd.Connection = myConn
            cmd.CommandText = "SELECT count(*) FROM tran WHERE iddoc_num=@iddoc_num"
            cmd.Parameters.AddWithValue("@iddoc_num", iddoc_num & "")
            ret = CInt(cmd.ExecuteScalar())
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation)
        Finally
            cmd.Dispose()
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Total interest of the loan's amortization schedule (amort table); 0 when it has none.
    ''' </summary>
    Public Function Get_TotalInterest_FromAmort(ByVal idloan As String) As Double
        Dim ret As Double = 0
        Dim cmd As New MySqlCommand
        Try
            cmd.Connection = myConn
            cmd.CommandText = "SELECT ifnull(sum(interest),0) FROM amort WHERE idloan=@idloan"
            cmd.Parameters.AddWithValue("@idloan", idloan & "")
            ret = CDbl(cmd.ExecuteScalar())
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation)
        Finally
            cmd.Dispose()
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' The interest and service fee accounts of a loan account (gl4 interest, service and their
    ''' diminishing-balance counterparts), each with its id, code and name.
    ''' </summary>
    Public Function GetLoanInterest_ServiceFee(ByVal idgl4 As String) As LOAN_PAYMENTS_ITEMS
        Dim item As New LOAN_PAYMENTS_ITEMS
        Dim dt As New DataTable
        Dim da As New MySqlDataAdapter
        Dim cmd As New MySqlCommand
        Try
            cmd.Connection = myConn
            cmd.CommandText = "SELECT g.interest, gi.gl4_code AS interest_code, gi.gl4_name AS interest_name, " & _
                              "g.interest_dim, gid.gl4_code AS interest_code_dim, gid.gl4_name AS interest_name_dim, " & _
                              "g.service, gs.gl4_code AS service_code, gs.gl4_name AS service_name, " & _
                              "g.service_dim, gsd.gl4_code AS service_code_dim, gsd.gl4_name AS service_name_dim " & _
                              "FROM gl4 g LEFT JOIN gl4 gi ON g.interest=gi.idgl4 LEFT JOIN gl4 gid ON g.interest_dim=gid.idgl4 " & _
                              "LEFT JOIN gl4 gs ON g.service=gs.idgl4 LEFT JOIN gl4 gsd ON g.service_dim=gsd.idgl4 " & _
                              "WHERE g.idgl4=@idgl4"
            cmd.Parameters.AddWithValue("@idgl4", idgl4 & "")
            da.SelectCommand = cmd
            da.Fill(dt)
            If dt.Rows.Count > 0 Then
                With dt.Rows(0)
                    item.Interest_id = .Item("interest").ToString
                    item.Interest_code = .Item("interest_code").ToString
                    item.Interest_name = .Item("interest_name").ToString
                    item.Interest_id_dim = .Item("interest_dim").ToString
                    item.Interest_code_dim = .Item("interest_code_dim").ToString
                    item.Interest_name_dim = .Item("interest_name_dim").ToString
                    item.Service_Fee_id = .Item("service").ToString
                    item.Service_Fee_code = .Item("service_code").ToString
                    item.Service_Fee_name = .Item("service_name").ToString
                    item.Service_Fee_id_dim = .Item("service_dim").ToString
                    item.Service_Fee_code_dim = .Item("service_code_dim").ToString
                    item.Service_Fee_name_dim = .Item("service_name_dim").ToString
                End With
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation)
        Finally
            dt.Dispose()
            da.Dispose()
            cmd.Dispose()
        End Try
        Return item
    End Function

    ''' <summary>
    ''' The document number id (iddoc_num) of a transaction, e.g. the check voucher of a loan.
    ''' </summary>
    Public Function Get_CV_iddoc_num(ByVal idtran As String) As String
        Dim ret As String = ""
        Dim cmd As New MySqlCommand
        Try
            cmd.Connection = myConn
            cmd.CommandText = "SELECT iddoc_num FROM tran WHERE idtran=@idtran"
            cmd.Parameters.AddWithValue("@idtran", idtran & "")
            Dim o As Object = cmd.ExecuteScalar()
            If o IsNot Nothing AndAlso Not IsDBNull(o) Then ret = o.ToString
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation)
        Finally
            cmd.Dispose()
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' The number printed on a document (doc_num.doc_num) from its id.
    ''' </summary>
    Public Function Get_CV_Doc_Num(ByVal iddoc_num As String) As String
        Dim ret As String = ""
        Dim cmd As New MySqlCommand
        Try
            cmd.Connection = myConn
            cmd.CommandText = "SELECT doc_num FROM doc_num WHERE iddoc_num=@iddoc_num"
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

    ''' <summary>
    ''' Principal balance of a loan on its loan account as of a date: the posted, not cancelled
    ''' debits less credits of the account's lines that point to the loan.
    ''' </summary>
    Public Function Get_ClientLoanBalance_Principal(ByVal idloan As String, ByVal idgl4 As String, ByVal as_of As Date) As Double
        Dim ret As Double = 0
        Dim cmd As New MySqlCommand
        Try
            cmd.Connection = myConn
            cmd.CommandText = "SELECT ifnull(sum(td.debit),0)-ifnull(sum(td.credit),0) FROM trandet td " & _
                              "JOIN trandet_loan tl ON td.idtrandet=tl.idtrandet JOIN tran t ON td.idtran=t.idtran " & _
                              "WHERE tl.idloan=@idloan AND td.idgl4=@idgl4 AND t.posted='1' AND t.cancelled='0' AND t.doc_date<=@doc_date"
            cmd.Parameters.AddWithValue("@idloan", idloan & "")
            cmd.Parameters.AddWithValue("@idgl4", idgl4 & "")
            cmd.Parameters.AddWithValue("@doc_date", Format(as_of, "yyyy-MM-dd"))
            ret = CDbl(cmd.ExecuteScalar())
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation)
        Finally
            cmd.Dispose()
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' The open loan whose document number is the given reference (billing import), with its
    ''' loan account and that account's interest and fines accounts. idloan is "" when none.
    ''' </summary>
    Public Function Check_LoanItems(ByVal loan_ref As String) As LOAN_ITEMS
        Dim item As New LOAN_ITEMS
        item.idloan = ""
        Dim dt As New DataTable
        Dim da As New MySqlDataAdapter
        Dim cmd As New MySqlCommand
        Try
            cmd.Connection = myConn
            cmd.CommandText = "SELECT l.idloan, l.idgl4, g.gl4_name, g.interest, g.fines FROM loan l JOIN doc_num d ON l.iddoc_num=d.iddoc_num " & _
                              "LEFT JOIN gl4 g ON l.idgl4=g.idgl4 WHERE d.doc_num=@doc_num AND l.idproject=@idproject " & _
                              "AND l.posted='1' AND l.cancelled='0' AND l.closed='0' ORDER BY l.idloan DESC LIMIT 1"
            cmd.Parameters.AddWithValue("@doc_num", loan_ref & "")
            cmd.Parameters.AddWithValue("@idproject", ProjectID)
            da.SelectCommand = cmd
            da.Fill(dt)
            If dt.Rows.Count > 0 Then
                With dt.Rows(0)
                    item.idloan = .Item("idloan").ToString
                    item.idgl4 = .Item("idgl4").ToString
                    item.loan_title = .Item("gl4_name").ToString
                    item.interest_code = .Item("interest").ToString
                    item.fines_code = .Item("fines").ToString
                End With
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation)
        Finally
            dt.Dispose()
            da.Dispose()
            cmd.Dispose()
        End Try
        Return item
    End Function

    ''' <summary>
    ''' The notes kept on a loan (loan.notes).
    ''' </summary>
    Public Function Check_Loan_INFO(ByVal idloan As String) As LOAN_INFO
        Dim info As New LOAN_INFO
        Dim cmd As New MySqlCommand
        Try
            cmd.Connection = myConn
            cmd.CommandText = "SELECT notes FROM loan WHERE idloan=@idloan"
            cmd.Parameters.AddWithValue("@idloan", idloan & "")
            Dim o As Object = cmd.ExecuteScalar()
            If o IsNot Nothing AndAlso Not IsDBNull(o) Then info.loan_notes = o.ToString
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation)
        Finally
            cmd.Dispose()
        End Try
        Return info
    End Function

    ''' <summary>
    ''' After a document is posted: each loan that its lines pay and whose principal balance on
    ''' the loan's own account has reached zero is marked closed (closed, date_closed), as the
    ''' Loan Closing Status screen does by hand.
    ''' </summary>
    Public Sub LoanAppClosing(ByVal dsTranDet As DataSet)
        Dim cmd As New MySqlCommand
        Try
            If dsTranDet Is Nothing OrElse dsTranDet.Tables.Count = 0 Then Exit Sub
            Dim tbl As DataTable = dsTranDet.Tables(0)
            If Not tbl.Columns.Contains("idloan") Then Exit Sub
            Dim done As New List(Of String)
            cmd.Connection = myConn
            For Each row As DataRow In tbl.Rows
                If row.RowState = DataRowState.Deleted OrElse IsDBNull(row("idloan")) Then Continue For
                Dim idloan As String = row("idloan").ToString
                If idloan = "" OrElse done.Contains(idloan) Then Continue For
                done.Add(idloan)
                cmd.Parameters.Clear()
                cmd.CommandText = "SELECT idgl4 FROM loan WHERE idloan=@idloan AND closed='0'"
                cmd.Parameters.AddWithValue("@idloan", idloan)
                Dim idgl4 As Object = cmd.ExecuteScalar()
                If idgl4 Is Nothing OrElse IsDBNull(idgl4) Then Continue For
                If Math.Round(Get_ClientLoanBalance_Principal(idloan, idgl4.ToString, Date.MaxValue.Date), 2) <= 0 Then
                    cmd.CommandText = "UPDATE loan SET closed='1', date_closed=CURDATE() WHERE idloan=@idloan"
                    cmd.ExecuteNonQuery()
                End If
            Next
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation)
        Finally
            cmd.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Whether a month-day-year text built from a date's parts (as the loan schedules build them)
    ''' is a date, read in that order whatever the regional format.
    ''' </summary>
    Public Function IsDateMdy(ByVal s As String) As Boolean
        Dim d As Date
        Return Date.TryParseExact(s, New String() {"MM-d-yyyy", "MM-dd-yyyy", "M/d/yyyy"}, System.Globalization.CultureInfo.InvariantCulture, System.Globalization.DateTimeStyles.None, d)
    End Function

    ''' <summary>The date of a month-day-year text, read in that order whatever the regional format.</summary>
    Public Function ToDateMdy(ByVal s As String) As Date
        Return Date.ParseExact(s, New String() {"MM-d-yyyy", "MM-dd-yyyy", "M/d/yyyy"}, System.Globalization.CultureInfo.InvariantCulture, System.Globalization.DateTimeStyles.None)
    End Function

End Module
