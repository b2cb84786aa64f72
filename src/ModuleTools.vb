' Shared helpers for date rules, month boundaries and file-name cleanup. The transaction-lock
' functions compare a date with the server date from GetServerDate, while
' Compare_SystemDate_DocDate compares it with the global gsSystemDate. The month helpers find the
' first or last day of a month by building a date string and parsing it back, and LastDayOfMonth
' simply forwards to Get_LastDayOfMonth. Errors are shown in message boxes, and the function then
' returns its default value.
Imports MySql.Data.MySqlClient

Module ModuleTools
    ''' <summary>
    ''' Returns True, meaning locked, for any date other than the server's current day. d_date
    ''' should carry no time part, since a time would make an otherwise equal day compare unequal;
    ''' for example, yesterday's date gives True.
    ''' </summary>
    Public Function TransactionLock(ByVal d_date As Date) As Boolean
        Try
            TransactionLock = 0
            If DateTime.Compare(d_date, GetServerDate.Date) <> 0 Then
                TransactionLock = True
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation)
        End Try
    End Function

    ''' <summary>
    ''' Gives the same result as TransactionLock: True for any date other than the server's current
    ''' day.
    ''' </summary>
    Public Function TransactionLock_AddPost(ByVal d_date As Date) As Boolean
        Try
            Dim DateDeadline As Date
            TransactionLock_AddPost = 0

            DateDeadline = GetServerDate.Date.AddDays(-7)

            If DateTime.Compare(d_date, GetServerDate.Date) <> 0 Then
                TransactionLock_AddPost = True
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation)
        End Try
    End Function

    ''' <summary>
    ''' Strips each character the file system rejects in a file name, so "a/b:c" on Windows becomes
    ''' "abc". UserInput must not be Nothing, because Replace is called on it.
    ''' </summary>
    Public Function RemoveInvalidFileNameChars(ByVal UserInput As String) As String
        Dim InvalidChars() As Char = System.IO.Path.GetInvalidFileNameChars
        Dim InvalidChar As Char
        For Each InvalidChar In InvalidChars
            UserInput = UserInput.Replace(InvalidChar, "")
        Next
        Return UserInput
    End Function

    Public Function Update_Declining_Loan() As Boolean
        Dim myCmd As New MySqlCommand

        Update_Declining_Loan = 0
        Try
            Dim dt As New DataTable

            myCmd.Connection = myConn
            myCmd.CommandText = "SELECT " & myCmd.ExecuteNonQuery()

            Update_Declining_Loan = True
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            myCmd.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Returns the day count as text, such as "30" for any April date. February gives "29" whenever
    ''' the year divides by 4 and "28" otherwise.
    ''' </summary>
    Public Function EndOfMonthDate(ByVal pDate As Date) As String
        EndOfMonthDate = ""
        Select Case DateAndTime.Month(pDate)
            Case 1, 3, 5, 7, 8, 10, 12
                EndOfMonthDate = "31"
            Case 4, 6, 9, 11
                EndOfMonthDate = "30"
            Case 2
                If DateAndTime.Year(pDate) Mod 4 = 0 Then
                    EndOfMonthDate = "29"
                Else
                    EndOfMonthDate = "28"
                End If
        End Select
    End Function

    Public Function Get_LastDayOfMonth(ByVal pDate As Date) As Date
        Try
            Dim y, m, d As Integer
            Dim tmp As Date
            y = pDate.Year
            m = pDate.Month
            d = Date.DaysInMonth(y, m)
            ' The last day comes from Date.DaysInMonth, which accounts for leap years. It is
            ' joined into a year-month-day string, parsed with CDate and passed through
            ' FormatDateTime, so any time of day in pDate is dropped.
            tmp = FormatDateTime(CDate(y.ToString & "-" & m.ToString & "-" & d), DateFormat.ShortDate)

            Get_LastDayOfMonth = tmp
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    Public Function Get_FirstDayOfMonth(ByVal pDate As Date) As Date
        Try
            Dim y, m, d As Integer
            Dim tmp As Date
            y = pDate.Year
            m = pDate.Month
            d = Date.DaysInMonth(y, m)
            ' Same construction as Get_LastDayOfMonth, but with the day fixed at 1.
            tmp = FormatDateTime(CDate(y.ToString & "-" & m.ToString & "-1"), DateFormat.ShortDate)

            Get_FirstDayOfMonth = tmp
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    Public Function Compare_SystemDate_DocDate(doc_date As DateTime) As Boolean
        Dim DateTime1 As Date ' BIR System Date
        Dim DateTime2 As Date ' Document Date
        Compare_SystemDate_DocDate = 0
        Try
            DateTime1 = FormatDateTime(gsSystemDate, DateFormat.ShortDate)
            DateTime2 = FormatDateTime(doc_date, DateFormat.ShortDate)
            ' True only when gsSystemDate equals the document date with its time removed;
            ' gsSystemDate itself is compared as stored, time included.
            If DateTime.Compare(gsSystemDate, DateTime2) = 0 Then
                Compare_SystemDate_DocDate = True
            End If
        Catch ex As Exception
            MsgBox(ErrorDisplay(ex.Message), MsgBoxStyle.Exclamation, "Error Message")
        End Try
    End Function

    ''' <summary>
    ''' The last day of the month of pDate (same as Get_LastDayOfMonth).
    ''' </summary>
    Public Function LastDayOfMonth(ByVal pDate As Date) As Date
        Return Get_LastDayOfMonth(pDate)
    End Function
End Module
