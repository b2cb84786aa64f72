Imports MySql.Data.MySqlClient

''' <summary>
''' Text for the message boxes that the forms show when a Try block fails.
''' </summary>
Public Module ModuleError

    ''' <summary>
    ''' The message of an exception; a database error also names its MySQL error number.
    ''' </summary>
    Public Function ErrorMessage(ByVal ex As Exception) As String
        If ex Is Nothing Then Return ""
        If TypeOf ex Is MySqlException Then
            Return ErrorDisplay(ex.Message) & vbNewLine & "(MySQL error " & CType(ex, MySqlException).Number & ")"
        End If
        Return ErrorDisplay(ex.Message)
    End Function

    ''' <summary>
    ''' An error text as the user reads it: the text itself, or a note when it is empty.
    ''' </summary>
    Public Function ErrorDisplay(ByVal message As String) As String
        If message Is Nothing OrElse message.Trim = "" Then Return "An unknown error occurred."
        Return message
    End Function

End Module
