' Checks and activates the installation selected in the form's grid against remote account
' services, and pulls subscription and account details for the email typed in TextBoxEmail.
' Activation reads the grid row, asks the subscription service for an id, and only when one comes
' back posts the activation request and passes the cleaned reply to Validate_Activation. Most
' helpers follow one pattern: POST URL-encoded form fields, read the whole reply, treat "no
' result" as missing, and strip quote characters. Two helpers drive WebBrowser1 instead, pumping
' messages until the page loads and then scanning the page text for known browser error phrases.
' All values sent pass through EncodeParam.
Imports System.IO
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.Net

Partial Public Class frmComputerRegistration3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when a subscription id was found, the reply was neither "Error" nor "no
    ''' result", and Validate_Activation accepted the cleaned reply. Any exception is shown in a
    ''' message box and leaves the result False. The Finally block resets the status label and
    ''' cursor on every path, including the early Exit Function.
    ''' </summary>
    Private Function Activate_Computer() As Boolean
        Activate_Computer = False
        Try
            Dim email As String
            Dim account_name As String
            Dim client_code As String
            Dim idinstallation As String
            Dim computerid As String
            Dim computer_name As String
            Dim product_code As String
            Dim idsubscription As String
            Dim product_version As String
            Dim subscription_plan As String
            Dim strParam As String
            Dim byteData() As Byte
            Dim postStream As Stream
            Dim EncodedString As String
            Dim STReader As StreamReader
            Dim objHttpRequest As HttpWebRequest
            Dim objHttpResponse As HttpWebResponse

            email = Trim(TextBoxEmail.Text)

            ToolStripStatusLabel1.Text = "Processing Computer Activation..."
            Me.Cursor = Cursors.WaitCursor
            ' Lets the status text and wait cursor repaint before the blocking network calls
            ' below.
            Application.DoEvents()

            ' The plan read here is sent to the server and, on success, copied into
            ' gsSubscription_Plan.
            subscription_plan = GetCustomerInfo("subscription_plan")
            client_code = GetCustomerInfo("client_code")
            account_name = GetCustomerInfo("company_name")
            computerid = ""
            idinstallation = ""
            product_code = ""
            computer_name = ""
            product_version = "20"

            ' If no row is selected, CurrentRow is Nothing and the With block throws, which the
            ' Catch reports. A DBNull cell cannot convert to String and also ends up in the Catch.
            With DataGridViewInstallation.CurrentRow
                idinstallation = .Cells("idinstallation").Value
                computerid = .Cells("computerid").Value
                computer_name = .Cells("computer_name").Value
                product_code = .Cells("product_code").Value
            End With

            ' valid_date_subs and valid_users are form-level values, passed through as the
            ' valid_date and valid_users fields. An empty string comes back when the service
            ' answers "no result" or the call fails.
            idsubscription = Get_Subscription_ID(client_code, account_name, product_code, valid_date_subs, valid_users)
            ' In VB, a String compared with Nothing treats Nothing as "", so an empty id skips
            ' activation and the result stays False.
            If idsubscription <> Nothing Then
                objHttpRequest = WebRequest.Create("https://accounts.example/citrus_validate_email_2018/activate_computer_free.php")
                objHttpRequest.Method = "POST"
                objHttpRequest.ContentType = "application/x-www-form-urlencoded"
                ' With no proxy, the request goes straight to the server and ignores any system
                ' proxy settings.
                objHttpRequest.Proxy = Nothing

                ' The product_version field carries gsProductName. Every value is percent-encoded
                ' so that "&" or "=" inside an email cannot split the form fields.
                strParam = "email=" + EncodeParam(email) + "&computerid=" + EncodeParam(computerid) + "&product_version=" + EncodeParam(gsProductName) + "&subscription_plan=" + EncodeParam(subscription_plan) + "&idsubscription=" + EncodeParam(idsubscription)
                byteData = System.Text.Encoding.UTF8.GetBytes(strParam)
                ' ContentLength must equal the UTF-8 byte count. After escaping, every character
                ' is ASCII, so this equals the string length; for example, "email=a%40b" is 11
                ' bytes.
                objHttpRequest.ContentLength = byteData.Length
                postStream = objHttpRequest.GetRequestStream
                postStream.Write(byteData, 0, byteData.Length)
                ' Closing the request stream completes the body, which must happen before
                ' GetResponse is called.
                postStream.Close()

                ' GetResponse throws a WebException on an HTTP error status, and the Catch reports
                ' that exception.
                objHttpResponse = objHttpRequest.GetResponse()
                postStream = objHttpResponse.GetResponseStream
                STReader = New StreamReader(postStream)

                EncodedString = STReader.ReadToEnd()   'read web reply

                ' The reply is compared before trimming, so only an exact "Error" or "no result"
                ' reply takes this branch.
                If EncodedString = "Error" Or EncodedString = "no result" Then
                    MsgBox("Validation Failed." & vbNewLine & "Please try again.", MsgBoxStyle.Exclamation)
                    Exit Function
                End If

                ' Removes double and then single quotes and trims the result, so a reply of
                ' "'ABC'" becomes ABC before validation.
                EncodedString = Trim(Replace(EncodedString, """", ""))
                EncodedString = Trim(Replace(EncodedString, "'", ""))
                If Validate_Activation(Trim(EncodedString)) Then
                    Activate_Computer = True
                    gsSubscription_Plan = subscription_plan
                    ' The parent window's plan label is refreshed from GetCustomerInfo rather than
                    ' from the local variable.
                    MDIParent1.StatusPlan.Text = GetCustomerInfo("subscription_plan")
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ToolStripStatusLabel1.Text = "Computer Activation Done."
            Me.Cursor = Cursors.Default
        End Try
    End Function

    ''' <summary>
    ''' Runs the same grid read and subscription lookup as Activate_Computer but sends no activation
    ''' request. True means the subscription service returned a non-empty id for the selected row's
    ''' product code.
    ''' </summary>
    Private Function Check_Activate_Computer() As Boolean
        Check_Activate_Computer = False
        Try
            Dim email As String
            Dim account_name As String
            Dim client_code As String
            Dim idinstallation As String
            Dim computerid As String
            Dim computer_name As String
            Dim product_code As String
            Dim idsubscription As String
            Dim product_version As String

            email = Trim(TextBoxEmail.Text)

            ToolStripStatusLabel1.Text = "Checking Computer Activation..."
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            client_code = GetCustomerInfo("client_code")
            account_name = GetCustomerInfo("company_name")
            computerid = ""
            idinstallation = ""
            product_code = ""
            computer_name = ""
            product_version = "20"

            With DataGridViewInstallation.CurrentRow
                idinstallation = .Cells("idinstallation").Value
                computerid = .Cells("computerid").Value
                computer_name = .Cells("computer_name").Value
                product_code = .Cells("product_code").Value
            End With

            idsubscription = Get_Subscription_ID(client_code, account_name, product_code, valid_date_subs, valid_users)
            ' An empty id compares equal to Nothing here, so "no result" or a failed lookup leaves
            ' the result False.
            If idsubscription <> Nothing Then
                Check_Activate_Computer = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
            ' The Finally block restores the cursor and status text even when the lookup throws.
            ToolStripStatusLabel1.Text = "Done..."
        End Try
    End Function
    ''' <summary>
    ''' Sends the selected row's identity in a query string through WebBrowser1 and reads the
    ''' rendered page text. Returns True once a page without a known error phrase was read and
    ''' passed to Validate_Activation, whatever that call decides.
    ''' </summary>
    Private Function Get_Computer_Activation() As Boolean
        Get_Computer_Activation = False
        Try
            Dim account_name As String
            Dim client_code As String
            Dim idinstallation As String
            Dim computerid As String
            Dim computer_name As String
            Dim product_code As String
            Dim EncodedString As String

            client_code = GetCustomerInfo("client_code")
            account_name = GetCustomerInfo("company_name")
            computerid = ""
            idinstallation = ""
            product_code = ""
            computer_name = ""
            With DataGridViewInstallation.CurrentRow
                idinstallation = .Cells("idinstallation").Value
                computerid = .Cells("computerid").Value
                computer_name = .Cells("computer_name").Value
                product_code = .Cells("product_code").Value
            End With

            ' Each query value is escaped, so names with spaces or "&" stay inside their own
            ' parameter.
            WebBrowser1.Navigate("https://activation.example/registration/getactivationcode.php?client_code=" & EncodeParam(client_code) & "&account_name=" & EncodeParam(account_name) & "&computerid=" & EncodeParam(computerid) & "&computer_name=" & EncodeParam(computer_name) & "&product_code=" & EncodeParam(product_code))

            ' Pumps the message loop until loading completes, which keeps the form responsive.
            ' Other event handlers of the form can run while this loop waits.
            While WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
                Application.DoEvents()
            End While

            ' Browser error pages render in the same control, so failures appear as text in the
            ' body rather than as exceptions. That is why the phrase checks follow.
            EncodedString = WebBrowser1.Document.Body.OuterText

            If InStr(EncodedString, "There is no Internet connection") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Me.Text)
                Exit Function
            End If
            If InStr(EncodedString, "Navigation to the webpage was canceled") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Me.Text)
                Exit Function
            End If
            ' The match needs the typographic apostrophe exactly as written; a plain apostrophe
            ' would not match.
            If InStr(EncodedString, "This page can’t be displayed") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Me.Text)
                Exit Function
            End If
            ' Any page containing "no result" anywhere is reported as not available.
            If InStr(EncodedString, "no result") > 0 Then
                MsgBox("Not Available.", MsgBoxStyle.Information, Me.Text)
                Exit Function
            End If

            ' The page text is trimmed but not stripped of quotes before validation, unlike the
            ' replies in Activate_Computer.
            Validate_Activation(Trim(EncodedString))
            Get_Computer_Activation = True
            Exit Function
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Only email, product_code, valid_date and valid_users go into the POST body, even though
    ''' client_code and company_name are also accepted. Returns the cleaned reply, or "" when the
    ''' reply is exactly "no result" or an exception occurs.
    ''' </summary>
    Private Function Get_Subscription_ID(client_code As String, company_name As String, product_code As String, valid_date As String, valid_users As String) As String
        Get_Subscription_ID = ""

        Try
            Dim email As String
            Dim strParam As String
            Dim byteData() As Byte
            Dim postStream As Stream
            Dim EncodedString As String
            Dim STReader As StreamReader
            Dim objHttpRequest As HttpWebRequest
            Dim objHttpResponse As HttpWebResponse
            email = Trim(TextBoxEmail.Text)

            objHttpRequest = WebRequest.Create("https://accounts.example/citrus_validate_email_2018/get_subscription_id.php")
            objHttpRequest.Method = "POST"
            objHttpRequest.ContentType = "application/x-www-form-urlencoded"
            objHttpRequest.Proxy = Nothing

            strParam = "email=" + EncodeParam(email) + "&product_code=" + EncodeParam(product_code) + "&valid_date=" + EncodeParam(valid_date) + "&valid_users=" + EncodeParam(valid_users)
            byteData = System.Text.Encoding.UTF8.GetBytes(strParam)
            objHttpRequest.ContentLength = byteData.Length
            postStream = objHttpRequest.GetRequestStream
            postStream.Write(byteData, 0, byteData.Length)
            postStream.Close()

            objHttpResponse = objHttpRequest.GetResponse()
            postStream = objHttpResponse.GetResponseStream
            STReader = New StreamReader(postStream)

            EncodedString = STReader.ReadToEnd()   'read web reply

            ' The reply is checked before trimming. If "no result" arrived with surrounding
            ' whitespace, it would be returned as the id.
            If EncodedString <> "no result" Then

                EncodedString = Trim(Replace(EncodedString, """", ""))
                EncodedString = Trim(Replace(EncodedString, "'", ""))
                Get_Subscription_ID = EncodedString
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Posts only the email and returns the service's product code with quotes and outer spaces
    ''' removed, or "" on "no result" or error.
    ''' </summary>
    Private Function Get_Subscription_Product_Code() As String
        Get_Subscription_Product_Code = ""

        Try
            Dim email As String
            Dim strParam As String
            Dim byteData() As Byte
            Dim postStream As Stream
            Dim EncodedString As String
            Dim STReader As StreamReader
            Dim objHttpRequest As HttpWebRequest
            Dim objHttpResponse As HttpWebResponse
            email = Trim(TextBoxEmail.Text)

            objHttpRequest = WebRequest.Create("https://accounts.example/citrus_validate_email_2018/get_subscription_product_code.php")
            objHttpRequest.Method = "POST"
            objHttpRequest.ContentType = "application/x-www-form-urlencoded"
            objHttpRequest.Proxy = Nothing

            strParam = "email=" + EncodeParam(email)
            byteData = System.Text.Encoding.UTF8.GetBytes(strParam)
            objHttpRequest.ContentLength = byteData.Length
            postStream = objHttpRequest.GetRequestStream
            postStream.Write(byteData, 0, byteData.Length)
            postStream.Close()

            objHttpResponse = objHttpRequest.GetResponse()
            postStream = objHttpResponse.GetResponseStream
            STReader = New StreamReader(postStream)

            EncodedString = STReader.ReadToEnd()   'read web reply

            ' As with the other lookups, any reply other than exactly "no result" is treated as a
            ' value.
            If EncodedString <> "no result" Then
                EncodedString = Trim(Replace(EncodedString, """", ""))
                EncodedString = Trim(Replace(EncodedString, "'", ""))
                Get_Subscription_Product_Code = EncodedString
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Same request pattern as the product code lookup, against the valid-users service. The count
    ''' comes back as text, not as a number.
    ''' </summary>
    Private Function Get_Subscription_Valid_Users() As String
        Get_Subscription_Valid_Users = ""

        Try
            Dim email As String
            Dim strParam As String
            Dim byteData() As Byte
            Dim postStream As Stream
            Dim EncodedString As String
            Dim STReader As StreamReader
            Dim objHttpRequest As HttpWebRequest
            Dim objHttpResponse As HttpWebResponse
            email = Trim(TextBoxEmail.Text)

            objHttpRequest = WebRequest.Create("https://accounts.example/citrus_validate_email_2018/get_subscription_valid_users.php")
            objHttpRequest.Method = "POST"
            objHttpRequest.ContentType = "application/x-www-form-urlencoded"
            objHttpRequest.Proxy = Nothing

            strParam = "email=" + EncodeParam(email)
            byteData = System.Text.Encoding.UTF8.GetBytes(strParam)
            objHttpRequest.ContentLength = byteData.Length
            postStream = objHttpRequest.GetRequestStream
            postStream.Write(byteData, 0, byteData.Length)
            postStream.Close()

            objHttpResponse = objHttpRequest.GetResponse()
            postStream = objHttpResponse.GetResponseStream
            STReader = New StreamReader(postStream)

            EncodedString = STReader.ReadToEnd()   'read web reply

            ' An empty reply body is not "no result", so it is returned as "", the same as a miss.
            If EncodedString <> "no result" Then
                EncodedString = Trim(Replace(EncodedString, """", ""))
                EncodedString = Trim(Replace(EncodedString, "'", ""))
                Get_Subscription_Valid_Users = EncodedString
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Same request pattern, returning the subscription's valid date as the raw cleaned text,
    ''' without date parsing.
    ''' </summary>
    Private Function Get_Subscription_Valid_Date() As String
        Get_Subscription_Valid_Date = ""

        Try
            Dim email As String
            Dim strParam As String
            Dim byteData() As Byte
            Dim postStream As Stream
            Dim EncodedString As String
            Dim STReader As StreamReader
            Dim objHttpRequest As HttpWebRequest
            Dim objHttpResponse As HttpWebResponse
            email = Trim(TextBoxEmail.Text)

            objHttpRequest = WebRequest.Create("https://accounts.example/citrus_validate_email_2018/get_subscription_valid_date.php")
            objHttpRequest.Method = "POST"
            objHttpRequest.ContentType = "application/x-www-form-urlencoded"
            objHttpRequest.Proxy = Nothing

            strParam = "email=" + EncodeParam(email)
            byteData = System.Text.Encoding.UTF8.GetBytes(strParam)
            objHttpRequest.ContentLength = byteData.Length
            postStream = objHttpRequest.GetRequestStream
            postStream.Write(byteData, 0, byteData.Length)
            postStream.Close()

            objHttpResponse = objHttpRequest.GetResponse()
            postStream = objHttpResponse.GetResponseStream
            STReader = New StreamReader(postStream)

            EncodedString = STReader.ReadToEnd()   'read web reply

            ' Quotes are stripped only when the reply is not exactly "no result"; otherwise the
            ' function returns "".
            If EncodedString <> "no result" Then
                EncodedString = Trim(Replace(EncodedString, """", ""))
                EncodedString = Trim(Replace(EncodedString, "'", ""))
                Get_Subscription_Valid_Date = EncodedString
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Reads the account's tab-separated record lines and stores the fields as system or variable
    ''' values. Returns True after the whole reply is read. An exception shows a message and returns
    ''' False, but fields stored before the failure stay stored.
    ''' </summary>
    Private Function Get_Account_Info() As Boolean
        Dim values() As String
        Dim available_subscriptions() As String = {"1", "2"}

        Get_Account_Info = False

        Try
            Dim email As String
            Dim strParam As String
            Dim byteData() As Byte
            Dim postStream As Stream
            Dim EncodedString As String
            Dim STReader As StreamReader
            Dim objHttpRequest As HttpWebRequest
            Dim objHttpResponse As HttpWebResponse
            Dim y As Boolean
            email = Trim(TextBoxEmail.Text)
            y = False

            objHttpRequest = WebRequest.Create("https://accounts.example/citrus_validate_email_2018/get_account_info_tab_2018.php")
            objHttpRequest.Method = "POST"
            objHttpRequest.ContentType = "application/x-www-form-urlencoded"
            objHttpRequest.Proxy = Nothing

            strParam = "email=" + EncodeParam(email)
            byteData = System.Text.Encoding.UTF8.GetBytes(strParam)
            objHttpRequest.ContentLength = byteData.Length
            postStream = objHttpRequest.GetRequestStream
            postStream.Write(byteData, 0, byteData.Length)
            postStream.Close()

            objHttpResponse = objHttpRequest.GetResponse()
            postStream = objHttpResponse.GetResponseStream
            STReader = New StreamReader(postStream)

            ' Peek returns -1 at the end of the stream. An empty reply skips the loop and still
            ' returns True.
            While STReader.Peek <> -1
                EncodedString = STReader.ReadLine
                ' Each line needs at least 15 tab-separated fields (indices 0 to 14). A shorter
                ' line raises IndexOutOfRangeException partway through, so only the earlier fields
                ' are saved.
                values = Split(EncodedString, vbTab)
                Set_Sys_Variable("company_address1", values(0))
                Set_Sys_Variable("company_address2", values(1))
                Set_Sys_Variable("company_address3", values(2))
                ' Region and subscription_plan go through SetVariableValues, while the other
                ' fields go through Set_Sys_Variable.
                SetVariableValues("region", values(3))
                Set_Sys_Variable("company_country", values(4))
                Set_Sys_Variable("zipcode", values(5))
                Set_Sys_Variable("contact_position", values(6))
                Set_Sys_Variable("mobilephone", values(7))
                Set_Sys_Variable("telephone", values(8))
                SetVariableValues("subscription_plan", values(9))
                ' Fields 10 and 11 are skipped; website, first name and business type are taken
                ' from indices 12 to 14.
                Set_Sys_Variable("website", values(12))
                Set_Sys_Variable("firstname", values(13))
                Set_Sys_Variable("businesstype", values(14))
            End While

            ' The reader, stream and response are closed here, on the path where every line was
            ' read.
            STReader.Close()
            postStream.Close()
            objHttpResponse.Close()

            Get_Account_Info = True
            Exit Function
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Looks up the account name for the typed email through WebBrowser1. Returns "" for browser
    ''' error pages, for "no result", or for any text containing "exist". Otherwise it returns the
    ''' page text with quotes removed and trimmed.
    ''' </summary>
    Private Function Get_Account_Name() As String
        Get_Account_Name = ""
        Try
            Dim email As String
            Dim EncodedString As String

            email = Trim(TextBoxEmail.Text)

            WebBrowser1.Navigate("https://accounts.example/citrus_validate_email/get_account_name.php?email=" & EncodeParam(email))

            ' Same message-pumping wait as Get_Computer_Activation, so other form events can run
            ' while the page loads.
            While WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
                Application.DoEvents()
            End While

            EncodedString = WebBrowser1.Document.Body.OuterText


            If InStr(EncodedString, "There is no Internet connection") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Me.Text)
                Exit Function
            End If
            If InStr(EncodedString, "Navigation to the webpage was canceled") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Me.Text)
                Exit Function
            End If
            If InStr(EncodedString, "This page can’t be displayed") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Me.Text)
                Exit Function
            End If
            ' This is the only error phrase here that gets its own message instead of the
            ' no-connection one.
            If InStr(EncodedString, "The website cannot display the page") > 0 Then
                MsgBox("The website cannot display the page.", MsgBoxStyle.Information, Me.Text)
                Exit Function
            End If
            If InStr(EncodedString, "no result") > 0 Then
                Exit Function
            End If
            ' This is a substring match, so a reply such as "email does not exist" returns ""
            ' without showing a message.
            If InStr(EncodedString, "exist") > 0 Then
                Exit Function
            End If

            EncodedString = Trim(Replace(EncodedString, """", ""))
            EncodedString = Trim(Replace(EncodedString, "'", ""))
            Get_Account_Name = EncodedString
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Turns Nothing into "" and percent-encodes reserved characters, so "a b&amp;c" becomes
    ''' "a%20b%26c" and can sit safely in a form body or query string.
    ''' </summary>
    Private Shared Function EncodeParam(value As String) As String
        Return Uri.EscapeDataString(If(value, ""))
    End Function
End Class
