' Reads and saves per-document print settings (font and size) and report signatory blocks in the
' MySQL tables printerset and signatories, through the shared connection myConn. Each Get function
' runs a parameterised SELECT into a DataTable and copies the first matching row into a structure;
' fields stay Nothing when no row matches. Each Set function reuses one command object. It first
' SELECTs by key, then swaps CommandText to UPDATE when a row exists or INSERT otherwise, so every
' write parameter is added before the lookup. CheckPrintingFont ties the two together by seeding a
' default Arial 8pt row the first time a document is checked. Errors are shown in a message box
' rather than thrown.
Imports MySql.Data.MySqlClient

Module ModulePrintingSetup
    ' STRUCTURE TO HOLD DATA...
    Public Structure PRINTING_SETUP_DATA
        Dim document_type As String
        Dim description As String
        Dim font_name As String
        Dim font_size As String
    End Structure

    ''' <summary>
    ''' Up to five signature blocks for one document. Slot n holds a heading, name and position read
    ''' from columns headingN, nameN and positionN, and slot 1 uses the unsuffixed column names.
    ''' </summary>
    Public Structure SIGNATORIES_SETUP_DATA
        Dim signature_head1 As String
        Dim signature_head2 As String
        Dim signature_head3 As String
        Dim signature_head4 As String
        Dim signature_head5 As String
        Dim signature_name1 As String
        Dim signature_name2 As String
        Dim signature_name3 As String
        Dim signature_name4 As String
        Dim signature_name5 As String
        Dim signature_position1 As String
        Dim signature_position2 As String
        Dim signature_position3 As String
        Dim signature_position4 As String
        Dim signature_position5 As String
    End Structure

    ' GET PRINTING VALUES...
    Public Function GetPrintingValues(ByVal print_doc_type As String, ByVal print_description As String) As PRINTING_SETUP_DATA
        ' Starting from an empty structure means a missing row, or a failure caught below, returns
        ' the fields as Nothing, which is what CheckPrintingFont tests for.
        GetPrintingValues = New PRINTING_SETUP_DATA
        Dim dt As New DataTable
        Dim da As New MySqlDataAdapter
        Dim cmd As New MySqlCommand

        Try
            cmd.Connection = myConn
            cmd.CommandText = "SELECT doc_type, description, font, font_size FROM printerset WHERE doc_type=@doc_type AND description=@description "
            ' A Nothing argument is sent as an empty string, so the parameter always carries a
            ' value.
            cmd.Parameters.AddWithValue("@doc_type", If(print_doc_type, ""))
            cmd.Parameters.AddWithValue("@description", If(print_description, ""))

            dt.Clear()
            da.SelectCommand = cmd
            da.Fill(dt)
            With dt
                ' Only the first row is read, because the doc_type and description pair is treated
                ' as identifying one setting. ToString turns database NULLs into empty strings.
                If .Rows.Count > 0 Then
                    GetPrintingValues.document_type = .Rows(0)("doc_type").ToString
                    GetPrintingValues.description = .Rows(0)("description").ToString
                    GetPrintingValues.font_name = .Rows(0)("font").ToString
                    GetPrintingValues.font_size = .Rows(0)("font_size").ToString

                End If
            End With
        Catch ex As Exception
            ' The error is reported and not rethrown, so the caller receives whatever fields were
            ' filled before the failure.
            MsgBox(ex.Message)
        Finally
            dt.Dispose()
            da.Dispose()
            cmd.Dispose()
        End Try
    End Function

    ' SET PRINTING VALUES...
    Public Function SetPrintingValues(ByVal print_doc_type As String, ByVal print_description As String, ByVal print_font_name As String, ByVal print_font_size As String) As Boolean
        ' 0 converts to False; the result becomes True only after the write has run.
        SetPrintingValues = 0
        Dim dt As New DataTable
        Dim da As New MySqlDataAdapter
        Dim cmd As New MySqlCommand

        Try
            cmd.Connection = myConn
            cmd.CommandText = "SELECT doc_type FROM printerset WHERE doc_type=@doc_type AND description=@description"
            cmd.Parameters.AddWithValue("@doc_type", If(print_doc_type, ""))
            cmd.Parameters.AddWithValue("@description", If(print_description, ""))
            ' The font parameters are unused by this SELECT. They are added now because the same
            ' command, with its parameter collection, is reused for the UPDATE or INSERT below.
            cmd.Parameters.AddWithValue("@font", If(print_font_name, ""))
            cmd.Parameters.AddWithValue("@font_size", If(print_font_size, ""))

            dt.Clear()
            da.SelectCommand = cmd
            da.Fill(dt)
            With dt
                ' An existing row for the key is updated in place, otherwise a new one is
                ' inserted, so repeated calls keep one row per doc_type and description pair.
                ' ExecuteNonQuery needs myConn to be open at this point.
                If .Rows.Count > 0 Then
                    cmd.CommandText = "UPDATE printerset SET font=@font, font_size=@font_size WHERE doc_type=@doc_type AND description=@description"
                    cmd.ExecuteNonQuery()
                Else
                    cmd.CommandText = "INSERT INTO printerset(doc_type, description, font, font_size)VALUES(@doc_type,@description,@font,@font_size)"
                    cmd.ExecuteNonQuery()
                End If
                SetPrintingValues = True

            End With
        Catch ex As Exception
            ' On any error the message is shown and the function returns False.
            MsgBox(ex.Message)
        Finally
            dt.Dispose()
            da.Dispose()
            cmd.Dispose()
        End Try
    End Function

    ' GET SIGNATORIES VALUES fOR THE REPORTS...
    Public Function GetSignatoriesValues(ByVal signatories_document As String) As SIGNATORIES_SETUP_DATA
        GetSignatoriesValues = New SIGNATORIES_SETUP_DATA
        Dim dt As New DataTable
        Dim da As New MySqlDataAdapter
        Dim cmd As New MySqlCommand

        Try
            cmd.Connection = myConn
            ' Rows are scoped to the current project through the global ProjectID as well as by
            ' document name.
            cmd.CommandText = "SELECT * FROM signatories WHERE document=@document AND idproject=@idproject"
            cmd.Parameters.AddWithValue("@document", If(signatories_document, ""))
            cmd.Parameters.AddWithValue("@idproject", If(ProjectID, ""))

            dt.Clear()
            da.SelectCommand = cmd
            da.Fill(dt)
            With dt
                ' Only the first matching row is used; if none matches, all fifteen fields stay
                ' Nothing.
                If .Rows.Count > 0 Then
                    GetSignatoriesValues.signature_head1 = .Rows(0)("heading").ToString
                    GetSignatoriesValues.signature_head2 = .Rows(0)("heading2").ToString
                    GetSignatoriesValues.signature_head3 = .Rows(0)("heading3").ToString
                    GetSignatoriesValues.signature_head4 = .Rows(0)("heading4").ToString
                    GetSignatoriesValues.signature_head5 = .Rows(0)("heading5").ToString

                    GetSignatoriesValues.signature_name1 = .Rows(0)("name").ToString
                    GetSignatoriesValues.signature_name2 = .Rows(0)("name2").ToString
                    GetSignatoriesValues.signature_name3 = .Rows(0)("name3").ToString
                    GetSignatoriesValues.signature_name4 = .Rows(0)("name4").ToString
                    GetSignatoriesValues.signature_name5 = .Rows(0)("name5").ToString

                    GetSignatoriesValues.signature_position1 = .Rows(0)("position").ToString
                    GetSignatoriesValues.signature_position2 = .Rows(0)("position2").ToString
                    GetSignatoriesValues.signature_position3 = .Rows(0)("position3").ToString
                    GetSignatoriesValues.signature_position4 = .Rows(0)("position4").ToString
                    GetSignatoriesValues.signature_position5 = .Rows(0)("position5").ToString

                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dt.Dispose()
            da.Dispose()
            cmd.Dispose()
        End Try
    End Function

    ' SET SIGNATORIES VALUES FOR THE REPORTS...
    Public Function SetSignatoriesValues(ByVal signatories_document As String,
                                         ByVal signature_head1 As String, ByVal signature_head2 As String, ByVal signature_head3 As String, ByVal signature_head4 As String, ByVal signature_head5 As String,
                                         ByVal signature_name1 As String, ByVal signature_name2 As String, ByVal signature_name3 As String, ByVal signature_name4 As String, ByVal signature_name5 As String,
                                         ByVal signature_position1 As String, ByVal signature_position2 As String, ByVal signature_position3 As String, ByVal signature_position4 As String, ByVal signature_position5 As String) As Boolean
        ' Starts as False and is set True only after the UPDATE or INSERT completes without an
        ' exception.
        SetSignatoriesValues = 0
        Dim dt As New DataTable
        Dim da As New MySqlDataAdapter
        Dim cmd As New MySqlCommand

        Try
            cmd.Connection = myConn
            cmd.CommandText = "SELECT * FROM signatories WHERE document=@document AND idproject=@idproject"
            cmd.Parameters.AddWithValue("@document", If(signatories_document, ""))
            cmd.Parameters.AddWithValue("@idproject", If(ProjectID, ""))
            ' All fifteen signatory values are bound before the lookup because the one command is
            ' reused for the write, which needs each of them.
            cmd.Parameters.AddWithValue("@heading", If(signature_head1, ""))
            cmd.Parameters.AddWithValue("@heading2", If(signature_head2, ""))
            cmd.Parameters.AddWithValue("@heading3", If(signature_head3, ""))
            cmd.Parameters.AddWithValue("@heading4", If(signature_head4, ""))
            cmd.Parameters.AddWithValue("@heading5", If(signature_head5, ""))
            cmd.Parameters.AddWithValue("@name", If(signature_name1, ""))
            cmd.Parameters.AddWithValue("@name2", If(signature_name2, ""))
            cmd.Parameters.AddWithValue("@name3", If(signature_name3, ""))
            cmd.Parameters.AddWithValue("@name4", If(signature_name4, ""))
            cmd.Parameters.AddWithValue("@name5", If(signature_name5, ""))
            cmd.Parameters.AddWithValue("@position", If(signature_position1, ""))
            cmd.Parameters.AddWithValue("@position2", If(signature_position2, ""))
            cmd.Parameters.AddWithValue("@position3", If(signature_position3, ""))
            cmd.Parameters.AddWithValue("@position4", If(signature_position4, ""))
            cmd.Parameters.AddWithValue("@position5", If(signature_position5, ""))

            dt.Clear()
            da.SelectCommand = cmd
            da.Fill(dt)
            With dt
                ' Upsert keyed on document and idproject. An existing row has all five slots
                ' overwritten, empty strings included. Otherwise a row is inserted carrying
                ' ProjectID as idproject.
                If .Rows.Count > 0 Then
                    cmd.CommandText = "UPDATE signatories SET heading=@heading, heading2=@heading2, heading3=@heading3, heading4=@heading4, heading5=@heading5, name=@name, name2=@name2, name3=@name3, name4=@name4, name5=@name5, position=@position, position2=@position2, position3=@position3, position4=@position4, position5=@position5 WHERE document=@document AND idproject = @idproject"
                    cmd.ExecuteNonQuery()
                Else
                    cmd.CommandText = "INSERT INTO signatories(document,heading, heading2, heading3, heading4, heading5,name, name2, name3, name4, name5,position, position2, position3, position4, position5, idproject) VALUES(@document,@heading,@heading2,@heading3,@heading4,@heading5,@name,@name2,@name3,@name4,@name5,@position,@position2,@position3,@position4,@position5,@idproject)"
                    cmd.ExecuteNonQuery()
                End If
                SetSignatoriesValues = True

            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            dt.Dispose()
            da.Dispose()
            cmd.Dispose()
        End Try
    End Function

    ' CHECK FONT OF A SPECIFIC DOCUMENT...
    Public Function CheckPrintingFont(ByVal document_type As String, ByVal description As String) As Boolean
        CheckPrintingFont = False
        Try
            Dim tmpPRINTING_SETUP_DATA As New PRINTING_SETUP_DATA

            tmpPRINTING_SETUP_DATA = GetPrintingValues(document_type, description)
            ' A row is taken as missing when document_type comes back Nothing, which is how
            ' GetPrintingValues leaves it when nothing matched. VB's string comparison also treats
            ' an empty string as equal to Nothing here.
            If tmpPRINTING_SETUP_DATA.document_type = Nothing Then
                ' The first check for a document seeds the default font Arial at 8pt. A failed
                ' save is only reported and is not turned into a False result.
                If Not SetPrintingValues(document_type, description, "Arial", "8pt") Then
                    MsgBox("Saving printing setup failed.")
                End If
                tmpPRINTING_SETUP_DATA = GetPrintingValues(document_type, description)
            End If
            ' True is returned unless an exception reaches this function; the re-read structure is
            ' not passed back to the caller.
            CheckPrintingFont = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

End Module
