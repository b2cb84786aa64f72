' Fetches a client's subscription and account details from a remote registration service by
' steering the form's embedded WebBrowser1 control to query URLs and reading the text of each
' returned page. Every method follows the same path: navigate, pump the message loop until the
' page is complete, read the body text, screen it for browser error pages and "no result" replies,
' then clean and return it. All requests share one browser control and read its current document,
' so they must run one after another. Get_Account_Info relies on this by making two requests and
' then calling Get_Account_Name. Failures are shown in message boxes and reach callers only as an
' empty string or False.
Partial Public Class frmComputerRegistration4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends the client code, product code, validity date and user count as query values and
    ''' returns the trimmed page text as the subscription ID. It returns an empty string when the
    ''' page is a browser error page, contains "no result", or the request throws.
    ''' </summary>
    Private Function Get_Subscription_ID(client_code As String, company_name As String, product_code As String, valid_date As String, valid_users As String) As String
        '====================================================================================================================+
        'Get Subscription_ID
        '====================================================================================================================+
        Dim result As String = ""
        Try
            Dim specific_page As String
            WebBrowser1.Navigate("http://product.example/registration/get_subscription_id.php?&client_code=" & client_code & "&product_code=" & product_code & "&valid_date=" & valid_date & "&valid_users=" & valid_users)

            ' Navigate returns before the page has loaded, so this loop keeps processing window
            ' messages until ReadyState reaches Complete. Without it, the body read below could
            ' see an incomplete or earlier document. The form stays responsive while it waits, so
            ' other events can run during the wait.
            Do While WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
                Application.DoEvents()
            Loop
            specific_page = WebBrowser1.Document.Body.OuterText

            ' InStr returns 0 when the phrase is absent. These phrases come from the browser's own
            ' error pages, which lets a failed request be told apart from a real server reply. The
            ' first three cases are all reported to the user as a missing connection.
            If InStr(specific_page, "There is no Internet connection") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Text)
                GoTo result
            End If
            If InStr(specific_page, "Navigation to the webpage was canceled") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Text)
                GoTo result
            End If
            If InStr(specific_page, "This page can’t be displayed") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Text)
                GoTo result
            End If
            If InStr(specific_page, "The website cannot display the page") > 0 Then
                MsgBox("The website cannot display the page.", MsgBoxStyle.Information, Text)
                GoTo result
            End If
            ' A "no result" reply from the service ends the lookup silently with an empty result
            ' and no message box.
            If InStr(specific_page, "no result") > 0 Then
                GoTo result
            End If
            ' This is the only line that sets a non-empty result. Unlike the e-mail lookups below,
            ' quotes are not stripped here, only surrounding spaces.
            result = Trim(specific_page)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
' Every early exit jumps here, and the catch block falls through to it too. The result stays empty
' unless the assignment above ran.
result:
        Return result
    End Function
    ''' <summary>
    ''' Looks up the product code tied to the e-mail typed into TextBoxEmail. It returns the cleaned
    ''' page text, or an empty string on any error page, empty reply or exception.
    ''' </summary>
    Private Function Get_Subscription_Product_Code() As String
        '====================================================================================================================+
        'Get_Subscription_Product_Code
        '====================================================================================================================+
        Dim result As String = ""
        Try
            Dim specific_page As String
            ' Trimming keeps stray leading or trailing spaces typed in the box out of the query.
            Dim email As String = Trim(TextBoxEmail.Text)
            WebBrowser1.Navigate("http://vendor.example/citrus_validate_email/get_subscription_product_code.php?email=" & email)
            Do While WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
                Application.DoEvents()
            Loop
            specific_page = WebBrowser1.Document.Body.OuterText
            If InStr(specific_page, "There is no Internet connection") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Text)
                GoTo result
            End If
            If InStr(specific_page, "Navigation to the webpage was canceled") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Text)
                GoTo result
            End If
            If InStr(specific_page, "This page can’t be displayed") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Text)
                GoTo result
            End If
            If InStr(specific_page, "The website cannot display the page") > 0 Then
                MsgBox("The website cannot display the page.", MsgBoxStyle.Information, Text)
                GoTo result
            End If
            If InStr(specific_page, "no result") > 0 Then
                GoTo result
            End If
            ' Any reply containing "exist" anywhere, such as a not-found message, counts as no
            ' record. It returns an empty string without a message box.
            If InStr(specific_page, "exist") > 0 Then
                GoTo result
            End If
            ' Double quotes are removed before single quotes, and each step trims again. For
            ' example, a reply of  "PRO"  with spaces around it becomes PRO.
            specific_page = Trim(Replace(specific_page, """", ""))
            specific_page = Trim(Replace(specific_page, "'", ""))
            result = specific_page
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
result:
        Return result
    End Function
    ''' <summary>
    ''' Same request, screening and quote stripping as the product-code lookup, but it asks for the
    ''' subscription's user count for the typed e-mail. The count is returned as text, not as a
    ''' number.
    ''' </summary>
    Private Function Get_Subscription_Valid_Users() As String
        '====================================================================================================================+
        'Get_Subscription_Valid_Users
        '====================================================================================================================+
        Dim result As String = ""
        Try
            Dim specific_page As String
            Dim email As String = Trim(TextBoxEmail.Text)
            WebBrowser1.Navigate("http://vendor.example/citrus_validate_email/get_subscription_valid_users.php?email=" & email)
            Do While WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
                Application.DoEvents()
            Loop
            specific_page = WebBrowser1.Document.Body.OuterText
            If InStr(specific_page, "There is no Internet connection") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Text)
                GoTo result
            End If
            If InStr(specific_page, "Navigation to the webpage was canceled") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Text)
                GoTo result
            End If
            If InStr(specific_page, "This page can’t be displayed") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Text)
                GoTo result
            End If
            If InStr(specific_page, "The website cannot display the page") > 0 Then
                MsgBox("The website cannot display the page.", MsgBoxStyle.Information, Text)
                GoTo result
            End If
            If InStr(specific_page, "no result") > 0 Then
                GoTo result
            End If
            If InStr(specific_page, "exist") > 0 Then
                GoTo result
            End If
            specific_page = Trim(Replace(specific_page, """", ""))
            specific_page = Trim(Replace(specific_page, "'", ""))
            result = specific_page
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
result:
        Return result
    End Function
    ''' <summary>
    ''' Same request, screening and quote stripping as the product-code lookup, but it asks for the
    ''' subscription's valid date for the typed e-mail. The date is returned as raw text without
    ''' parsing.
    ''' </summary>
    Private Function Get_Subscription_Valid_Date() As String
        '====================================================================================================================+
        'Get_Subscription_Valid_Date
        '====================================================================================================================+
        Dim result As String = ""
        Try
            Dim specific_page As String
            Dim email As String = Trim(TextBoxEmail.Text)
            WebBrowser1.Navigate("http://vendor.example/citrus_validate_email/get_subscription_valid_date.php?email=" & email)
            Do While WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
                Application.DoEvents()
            Loop
            specific_page = WebBrowser1.Document.Body.OuterText
            If InStr(specific_page, "There is no Internet connection") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Text)
                GoTo result
            End If
            If InStr(specific_page, "Navigation to the webpage was canceled") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Text)
                GoTo result
            End If
            If InStr(specific_page, "This page can’t be displayed") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Text)
                GoTo result
            End If
            If InStr(specific_page, "The website cannot display the page") > 0 Then
                MsgBox("The website cannot display the page.", MsgBoxStyle.Information, Text)
                GoTo result
            End If
            If InStr(specific_page, "no result") > 0 Then
                GoTo result
            End If
            If InStr(specific_page, "exist") > 0 Then
                GoTo result
            End If
            specific_page = Trim(Replace(specific_page, """", ""))
            specific_page = Trim(Replace(specific_page, "'", ""))
            result = specific_page
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
result:
        Return result
    End Function
    ''' <summary>
    ''' Makes two requests for the typed e-mail: one for a comma-separated list of field names, then
    ''' one for the matching comma-separated values. Each recognised field is stored through
    ''' Set_Sys_Variable or SetVariableValues, and the account name is fetched last. It returns True
    ''' only when this whole chain completes.
    ''' </summary>
    Private Function Get_Account_Info() As Boolean
        '====================================================================================================================+
        'Get_Account_Info
        '====================================================================================================================+
        Dim result As Boolean = False
        ' This is a placeholder list, replaced only when the header request succeeds. Otherwise
        ' info_ok stays False and the placeholder is never read.
        Dim info_header() As String = {"1", "2"}
        Try
            Dim specific_page As String
            Dim email As String = Trim(TextBoxEmail.Text)
            ' This flag gates the second request: it is set only in the Else branch, after the
            ' header has been parsed.
            Dim info_ok As Boolean = False
            WebBrowser1.Navigate("http://vendor.example/citrus_validate_email/get_account_info_header.php?email=" & email)
            Do While WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
                Application.DoEvents()
            Loop
            specific_page = WebBrowser1.Document.Body.OuterText
            If InStr(specific_page, "There is no Internet connection") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Text)
            ElseIf InStr(specific_page, "Navigation to the webpage was canceled") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Text)
            ElseIf InStr(specific_page, "This page can’t be displayed") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Text)
            ElseIf InStr(specific_page, "The website cannot display the page") > 0 Then
                MsgBox("The website cannot display the page.", MsgBoxStyle.Information, Text)
            ElseIf InStr(specific_page, "no result") > 0 Or InStr(specific_page, "exist") > 0 Then
            Else
                ' Reached only when no error phrase, "no result" or "exist" appears in the reply.
                ' A "no result" or "exist" reply takes the empty branch above, with no message and
                ' no second request.
                specific_page = Trim(Replace(specific_page, """", ""))
                specific_page = Trim(Replace(specific_page, "'", ""))
                info_header = specific_page.Split(","c)
                info_ok = True
            End If

            If info_ok = True Then
                WebBrowser1.Navigate("http://vendor.example/citrus_validate_email/get_account_info.php?email=" & email)
                Do While WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
                    Application.DoEvents()
                Loop
                specific_page = WebBrowser1.Document.Body.OuterText
                If InStr(specific_page, "There is no Internet connection") > 0 Then
                    MsgBox("No internet connection.", MsgBoxStyle.Information, Text)
                ElseIf InStr(specific_page, "Navigation to the webpage was canceled") > 0 Then
                    MsgBox("No internet connection.", MsgBoxStyle.Information, Text)
                ElseIf InStr(specific_page, "This page can’t be displayed") > 0 Then
                    MsgBox("No internet connection.", MsgBoxStyle.Information, Text)
                ElseIf InStr(specific_page, "The website cannot display the page") > 0 Then
                    MsgBox("The website cannot display the page.", MsgBoxStyle.Information, Text)
                ElseIf InStr(specific_page, "no result") > 0 Or InStr(specific_page, "exist") > 0 Then
                Else
                    specific_page = Trim(Replace(specific_page, """", ""))
                    specific_page = Trim(Replace(specific_page, "'", ""))
                    ' The values line up with the header by position. For example, a header of
                    ' profile.city,profile.phone and a reply of Springfield,555 send Springfield
                    ' to company_address3 and 555 to telephone. Quote stripping runs before the
                    ' split, so quotes around each value are removed as well.
                    Dim info() As String = specific_page.Split(","c)
                    ' The loop bound comes from the header. If the value reply has fewer items,
                    ' info(a) throws and the catch below shows the message, leaving result False.
                    ' Any fields stored before that index stay stored.
                    Dim y As Integer = info_header.Length
                    For a As Integer = 0 To y - 1
                        Dim x As String = info_header(a)
                        Dim Y2 As String = ""
                        ' Select Case compares the exact header text, so names not listed here, or
                        ' ones with different spacing or case, are skipped.
                        Select Case x
                            Case "profile.address1"
                                Y2 = info(a)
                                Set_Sys_Variable("company_address1", Y2)
                            Case "profile.address2"
                                Y2 = info(a)
                                Set_Sys_Variable("company_address2", Y2)
                            Case "profile.city"
                                Y2 = info(a)
                                Set_Sys_Variable("company_address3", Y2)
                            Case "profile.business_type"
                                Y2 = info(a)
                                Set_Sys_Variable("businesstype", Y2)
                            Case "profile.job_position"
                                Y2 = info(a)
                                Set_Sys_Variable("contact_position", Y2)
                            Case "profile.mobile_number"
                                Y2 = info(a)
                                Set_Sys_Variable("mobilephone", Y2)
                            Case "profile.phone"
                                Y2 = info(a)
                                Set_Sys_Variable("telephone", Y2)
                            Case "profile.country"
                                Y2 = info(a)
                                Set_Sys_Variable("company_country", Y2)
                            Case "profile.postal_code"
                                Y2 = info(a)
                                Set_Sys_Variable("zipcode", Y2)
                            ' The plan and region go through SetVariableValues instead of
                            ' Set_Sys_Variable, the same routine used for the first name below.
                            Case "profile.subscription_plan"
                                Y2 = info(a)
                                SetVariableValues("subscription_plan", Y2)
                            Case "profile.region"
                                Y2 = info(a)
                                SetVariableValues("region", Y2)
                        End Select
                    Next
                    ' This is a third navigation on the same browser, run only after the value
                    ' page has been read. An empty name from a failed lookup is still stored, and
                    ' the result is still True.
                    Dim username As String = Get_Account_Name()
                    SetVariableValues("firstname", username)
                    result = True
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' The result is True only when both replies passed screening, the mapping loop ran without
        ' throwing, and the name lookup returned.
        Return result
    End Function
    ''' <summary>
    ''' Fetches the account holder's name for the typed e-mail. It returns the page text with quotes
    ''' and surrounding spaces removed, or an empty string on any error page, "no result" or "exist"
    ''' reply, or exception.
    ''' </summary>
    Private Function Get_Account_Name() As String
        '====================================================================================================================+
        'Get_Account_Name
        '====================================================================================================================+
        Dim result As String = ""
        Try
            Dim specific_page As String
            Dim email As String = Trim(TextBoxEmail.Text)
            WebBrowser1.Navigate("http://vendor.example/citrus_validate_email/get_account_name.php?email=" & email)
            Do While WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
                Application.DoEvents()
            Loop
            specific_page = WebBrowser1.Document.Body.OuterText
            If InStr(specific_page, "There is no Internet connection") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Text)
                GoTo result
            End If
            If InStr(specific_page, "Navigation to the webpage was canceled") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Text)
                GoTo result
            End If
            If InStr(specific_page, "This page can’t be displayed") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Text)
                GoTo result
            End If
            If InStr(specific_page, "The website cannot display the page") > 0 Then
                MsgBox("The website cannot display the page.", MsgBoxStyle.Information, Text)
                GoTo result
            End If
            If InStr(specific_page, "no result") > 0 Then
                GoTo result
            End If
            If InStr(specific_page, "exist") > 0 Then
                GoTo result
            End If
            ' The same cleaning as the other e-mail lookups: for example, 'Ann' with surrounding
            ' spaces is returned as Ann.
            specific_page = Trim(Replace(specific_page, """", ""))
            specific_page = Trim(Replace(specific_page, "'", ""))
            result = specific_page
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
result:
        Return result
    End Function
End Class
