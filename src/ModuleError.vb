''' <summary>
''' Text for the message boxes that the forms show when a Try block fails. (ErrorMessage, which
''' takes the exception itself, is in ModuleDatagridview, where its callers look for it.)
''' </summary>
Public Module ModuleError

    ''' <summary>
    ''' An error text as the user reads it: the text itself, or a note when it is empty.
    ''' </summary>
    Public Function ErrorDisplay(ByVal message As String) As String
        If message Is Nothing OrElse message.Trim = "" Then Return "An unknown error occurred."
        Return message
    End Function

End Module
