' Validates a customer's email and client code against a licensing web service, and records client
' codes, subscriptions and computers there. Every GET check goes through the form's single
' WebBrowser1. Each helper navigates, spins DoEvents until the page is complete, then reads the
' body text and matches known phrases, so these calls share that browser and must run one at a
' time. The POST helpers use HttpWebRequest with a URL-encoded form body and compare the whole
' response text. Validate_Email_original drives the flow: it queries the email, settles a client
' code, checks or creates that code on the server, then calls Register_Server.
Imports System.IO
Imports System.Net
Imports System.Text

Partial Public Class frmComputerRegistration3
    Inherits System.Windows.Forms.Form

    'Will be supplied by WS

    Private Sub Validate_Email_original()
        ' An Exit Sub inside this Try still runs the Finally block, so the cursor and
        ' TableLayoutPanel2 are restored on every exit path, including the early validation and
        ' error returns.
        Try
            ' Connect to the server comparing email_address and client_code
            Dim given_email As String
            Dim profile_email As String

            ' Comparing a String with Nothing through = treats Nothing as an empty string, so this
            ' catches both an unset and an empty box; whitespace-only text passes here and is
            ' later trimmed to an empty string.
            If TextBoxEmail.Text = Nothing Then
                MsgBox("Please enter an Email Address to be verified.", MsgBoxStyle.Exclamation, Me.Text)
                TextBoxEmail.Focus()
                Exit Sub
            End If


            ' Answering No leaves before the cursor or the panel has been changed.
            If MsgBox("Validating Email. Continue?", MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.No Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            ' Disabling the panel during the wait keeps the user from starting a second validation
            ' while DoEvents is still pumping clicks.
            TableLayoutPanel2.Enabled = False

            given_email = Trim(TextBoxEmail.Text)

            Me.WebBrowser1.Navigate("https://licensing-host.example/citrus_validate_email/validate_email_2.php?email=" & UrlParam(given_email) & "&client_code=" & UrlParam(TextBoxClientCode.Text) & "&account_name=" & UrlParam(TextBoxAccountName.Text) & "&product_version=" & UrlParam(gsProductName))

            ' Navigate returns at once; this loop polls ReadyState and pumps messages so the page
            ' can load and the form keeps repainting, which also means other event handlers can
            ' run during the wait.
            While WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
                System.Windows.Forms.Application.DoEvents()
            End While

            Dim cmt As String
            ' The page body as plain text is the server's reply; when the request fails, the
            ' browser's own error page lands here instead, which is why the checks below match its
            ' phrases.
            cmt = Me.WebBrowser1.Document.Body.OuterText
            ' InStr returns 0 when the phrase is absent, so each check is a substring match
            ' anywhere in the page text.
            If InStr(cmt, "There is no Internet connection") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If
            If InStr(cmt, "Navigation to the webpage was canceled") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If
            If InStr(cmt, "This page can’t be displayed") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If
            If InStr(cmt, "The website cannot display the page") > 0 Then
                MsgBox("The website cannot display the page.", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If
            ' "no result" means the server has no record for this email; it is tested after the
            ' connection phrases, so a failed connection never shows this message.
            If InStr(cmt, "no result") > 0 Then
                MsgBox("EMAIL ADDRESS WAS NOT FOUND." & vbNewLine & "Please enter your registered email " & vbNewLine & "you have submitted from our site.", MsgBoxStyle.Exclamation, Me.Text)
                Exit Sub
            End If

            ' These locals carry the outcome of the branches below into the Register_Server step;
            ' email_result stays False unless a branch confirms the email.
            Dim client_code_result As String = Nothing
            Dim company_name_result As String = Nothing
            Dim email_result As Boolean = False

            '==============Validate Client Code
            'get the client_code from customerinfo table if it was already registered
            'otherwise, generate a new citrus client code for registration
            If TextBoxClientCode.Text = Nothing Then
                ' With an empty client code box, the trimmed value from SetCustomerCode becomes
                ' the client code and is written back into the box so the user sees it.
                client_code_result = Trim(SetCustomerCode)
                TextBoxClientCode.Text = client_code_result 'display the new client_code to the textbox
            Else

                ' When the box already holds a code, the stored customer info value is used rather
                ' than the box text.
                client_code_result = Trim(GetCustomerInfo("client_code"))


            End If
            'validate email_address here

            If Check_Client_Code_Exist(client_code_result) Then
                ' For a code the server knows, the profile email it returns is compared with the
                ' entered email, both trimmed; only an exact match sets email_result.
                profile_email = Check_Email_Profile(client_code_result)
                If profile_email <> Nothing Then
                    If Trim(profile_email) = Trim(given_email) Then
                        email_result = True
                    Else
                        MsgBox("Validation Failed. Email Not Valid.", MsgBoxStyle.Exclamation, Me.Text)
                    End If
                Else
                    MsgBox("Validation Failed. Email Address NOT FOUND.", MsgBoxStyle.Exclamation, Me.Text)

                End If

            ElseIf Not cmt = Nothing Then
                ' Otherwise the validation page text is taken as the company name, with every
                ' double and single quote removed (count -1 means all, binary compare), so "Blue
                ' Co's" becomes Blue Cos after trimming.
                company_name_result = Trim(Replace(cmt, Chr(34), "", 1, -1, vbBinaryCompare))
                company_name_result = Trim(Replace(company_name_result, "'", "", 1, -1, vbBinaryCompare))
                ' The client code in TextBoxClientCode is inserted on the server first; the
                ' account name and email boxes are rewritten only after that insert succeeds.
                If Insert_Client_Code(company_name_result) Then
                    TextBoxAccountName.Text = Set_CompanyName(company_name_result)
                    ' Set_Email is called only when the email box is not empty.
                    If Not TextBoxEmail.Text = Nothing Then
                        TextBoxEmail.Text = Set_Email(Trim(TextBoxEmail.Text))
                    End If

                    email_result = True
                Else
                    MsgBox("Validation Failed. CLIENT CODE FAILED.", MsgBoxStyle.Exclamation, Me.Text)

                End If

            Else
                ' Reached when the page text is empty; company_name_result is still Nothing here,
                ' and that is the value Set_CompanyName receives.
                TextBoxAccountName.Text = Set_CompanyName(company_name_result)
                MsgBox("Validation Failed. NO COMPANY NAME SPECIFIED.", MsgBoxStyle.Exclamation, Me.Text)


            End If


            ' Server registration runs only after a confirmed email, and the Activate and Submit
            ' buttons are enabled only when it succeeds.
            If email_result Then
                If Register_Server() Then
                    MsgBox("Validation Successful.", MsgBoxStyle.Information, Text)
                    ButtonActivate.Enabled = True
                    ButtonSubmit.Enabled = True
                Else
                    MsgBox("Server Registration Failed.", MsgBoxStyle.Exclamation, Text)
                End If
            End If


            MsgBox("Activation done.", MsgBoxStyle.Information, Text)
            Exit Sub

        Catch ex As Exception
            ' Any exception, such as a page with no Body, is reported only by its message;
            ' email_result and the buttons stay unchanged.
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
            TableLayoutPanel2.Enabled = True
        End Try
    End Sub


    ''' <summary>
    ''' Nothing becomes an empty string, then every reserved character is percent-encoded, so
    ''' "A&amp;B Co" becomes "A%26B%20Co" and cannot split the query into extra parameters.
    ''' </summary>
    Private Shared Function UrlParam(ByVal value As String) As String
        Return Uri.EscapeDataString(If(value, ""))
    End Function

    Private Function Insert_Client_Code(ByVal company_name As String) As Boolean
        ' The function name holds the result, and each Exit Function below returns whatever it
        ' holds, so connection-error exits and a caught exception all return False.
        Insert_Client_Code = False
        Try
            ' Connect to the server to insert the client_code

            Dim given_email As String

            given_email = Trim(TextBoxEmail.Text)

            ' Only the client code in TextBoxClientCode is sent, so the caller must place the code
            ' to insert in that box before calling.
            Me.WebBrowser1.Navigate("https://licensing-host.example/citrus_validate_email_2108/insert_clientcode_20182.php?client_code=" & UrlParam(TextBoxClientCode.Text))

            While WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
                System.Windows.Forms.Application.DoEvents()
            End While
            Dim cmt As String
            cmt = Me.WebBrowser1.Document.Body.OuterText
            If InStr(cmt, "There is no Internet connection") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Me.Text)
                Exit Function
            End If
            If InStr(cmt, "Navigation to the webpage was canceled") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Me.Text)
                Exit Function
            End If
            If InStr(cmt, "This page can’t be displayed") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Me.Text)
                Exit Function
            End If
            If InStr(cmt, "The website cannot display the page") > 0 Then
                MsgBox("The website cannot display the page.", MsgBoxStyle.Information, Me.Text)
                Exit Function
            End If
            ' "Error" is tested before the success phrase, so a page containing both returns
            ' False; a page containing neither also returns False.
            If InStr(cmt, "Error") > 0 Then
                'only one email address for every client_code
                Insert_Client_Code = False
                Exit Function
            End If

            If InStr(cmt, "New record created successfully") > 0 Then
                'the email address is registered and a valid email is entered
                Insert_Client_Code = True
                Exit Function
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Uses the same browser-based insert as Insert_Client_Code, but also sends the email, product
    ''' name and the company_name argument as account_name.
    ''' </summary>
    Private Function Insert_Client_Code2(ByVal company_name As String) As Boolean
        Insert_Client_Code2 = False
        Try
            ' Connect to the server to insert the client_code with the email_address

            Dim given_email As String

            given_email = Trim(TextBoxEmail.Text)

            Me.WebBrowser1.Navigate("https://licensing-host.example/citrus_validate_email_2018/insert_clientcode_2018.php?email=" & UrlParam(given_email) & "&client_code=" & UrlParam(TextBoxClientCode.Text) & "&account_name=" & UrlParam(company_name) & "&product_version=" & UrlParam(gsProductName))

            While WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
                System.Windows.Forms.Application.DoEvents()
            End While

            Dim cmt As String
            cmt = Me.WebBrowser1.Document.Body.OuterText
            If InStr(cmt, "There is no Internet connection") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Me.Text)
                Exit Function
            End If
            If InStr(cmt, "Navigation to the webpage was canceled") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Me.Text)
                Exit Function
            End If
            If InStr(cmt, "This page can’t be displayed") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Me.Text)
                Exit Function
            End If

            ' As in Insert_Client_Code, "Error" wins over the success phrase, and an unrecognised
            ' page leaves the result False.
            If InStr(cmt, "Error") > 0 Then
                'only one email address for every client_code
                Insert_Client_Code2 = False
                Exit Function
            End If
            If InStr(cmt, "New record created successfully") > 0 Then
                'the email address is registered and a valid email is entered

                Insert_Client_Code2 = True
                Exit Function
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function


    ''' <summary>
    ''' Sends only the trimmed email and returns True only when the page contains "New record
    ''' created successfully" and does not contain "Error".
    ''' </summary>
    Private Function Email_Test() As Boolean
        Email_Test = False
        Try
            ' Connect to the server to get the account info of the email_address
            Dim given_email As String


            given_email = Trim(TextBoxEmail.Text)



            Me.WebBrowser1.Navigate("https://licensing-host.example/citrus_validate_email_2018/get_account_info_tab_2018.php?email=" & UrlParam(given_email))

            While WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
                System.Windows.Forms.Application.DoEvents()
            End While
            Dim cmt As String
            cmt = Me.WebBrowser1.Document.Body.OuterText
            If InStr(cmt, "There is no Internet connection") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Me.Text)
                Exit Function
            End If
            If InStr(cmt, "Navigation to the webpage was canceled") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Me.Text)
                Exit Function
            End If
            If InStr(cmt, "This page can’t be displayed") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Me.Text)
                Exit Function
            End If
            If InStr(cmt, "Error") > 0 Then

                Exit Function
            End If

            If InStr(cmt, "New record created successfully") > 0 Then
                Email_Test = True
                Exit Function
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Returns True when the page text contains "exist" and lacks "no result"; an unrecognised
    ''' page, every connection error and any exception return False.
    ''' </summary>
    Private Function Check_Client_Code_Exist(ByVal client_code As String) As Boolean
        Check_Client_Code_Exist = False
        Try
            ' Connect to the server checking the client_code


            Me.WebBrowser1.Navigate("https://licensing-host.example/citrus_validate_email_2018/check_client_code_exist_2018.php?client_code=" & UrlParam(client_code))

            While WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
                System.Windows.Forms.Application.DoEvents()
            End While

            Dim cmt As String
            cmt = Me.WebBrowser1.Document.Body.OuterText
            If InStr(cmt, "There is no Internet connection") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Me.Text)
                Exit Function
            End If
            If InStr(cmt, "Navigation to the webpage was canceled") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Me.Text)
                Exit Function
            End If
            If InStr(cmt, "This page can’t be displayed") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Me.Text)
                Exit Function
            End If

            If InStr(cmt, "no result") > 0 Then
                Check_Client_Code_Exist = False
                Exit Function
            End If
            ' The test is a substring match, so "exist" anywhere in the text counts, including
            ' inside longer words.
            If InStr(cmt, "exist") > 0 Then
                Check_Client_Code_Exist = True

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Returns the whole page text as the profile email, or Nothing for "no result", a connection
    ''' error or an exception; Validate_Email_original trims it before comparing.
    ''' </summary>
    Private Function Check_Email_Profile(ByVal client_code As String) As String
        Check_Email_Profile = Nothing
        Try
            ' Connect to the server to get the email profile of the client_code

            Me.WebBrowser1.Navigate("https://licensing-host.example/citrus_validate_email/check_email_profile.php?client_code=""" & UrlParam(client_code) & """")

            While WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
                System.Windows.Forms.Application.DoEvents()
            End While

            Dim cmt As String
            cmt = Me.WebBrowser1.Document.Body.OuterText
            If InStr(cmt, "There is no Internet connection") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Me.Text)
                Exit Function
            End If
            If InStr(cmt, "Navigation to the webpage was canceled") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Me.Text)
                Exit Function
            End If
            If InStr(cmt, "This page can’t be displayed") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Me.Text)
                Exit Function
            End If

            If InStr(cmt, "no result") > 0 Then
                Check_Email_Profile = Nothing
                Exit Function
            End If

            ' The full, untrimmed body text is returned, so any extra words on the page become
            ' part of the value that is compared with the entered email.
            Check_Email_Profile = cmt

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Posts the subscription as a form body and returns True only when the entire response equals
    ''' "New record created successfully"; unlike the browser checks, extra whitespace or text makes
    ''' it False.
    ''' </summary>
    Private Function Insert_Subscription(ByVal client_code As String, ByVal company_name As String, ByVal product_code As String, ByVal valid_date As String, ByVal valid_users As String) As Boolean
        Insert_Subscription = False
        Try
            Dim given_email As String
            Dim postData As String
            given_email = Trim(TextBoxEmail.Text)
            Dim request As HttpWebRequest = WebRequest.Create("https://subscriptions-host.example/registration_new/insert_subscription.php")
            Dim postBytes As Byte()
            request.Method = "POST"
            request.ContentType = "application/x-www-form-urlencoded"
            ' Setting Proxy to Nothing makes the request connect directly instead of going through
            ' the system proxy.
            request.Proxy = Nothing

            postData = "email=" & UrlParam(given_email) & "&client_code=" & UrlParam(client_code) & "&account_name=" & UrlParam(company_name) & "&product_code=" & UrlParam(product_code) & "&product_version=" & UrlParam(gsProductName) & "&valid_date=" & UrlParam(valid_date) & "&valid_users=" & UrlParam(valid_users)

            postBytes = System.Text.Encoding.UTF8.GetBytes(postData)

            ' ContentLength must be the byte count, not the character count: an "é" in a name is
            ' one character but two UTF-8 bytes, so postData.Length would undercount the body.
            request.ContentLength = postBytes.Length

            ' The body must be fully written and the stream closed before GetResponse is called.
            Dim requestStream As Stream = request.GetRequestStream()
            'write the data to be posted to the Request Stream
            requestStream.Write(postBytes, 0, postBytes.Length)
            requestStream.Close()

            ' GetResponse throws a WebException for HTTP error statuses and network failures, and
            ' the Catch turns that into a message and a False result.
            Dim response As HttpWebResponse = request.GetResponse()
            requestStream = response.GetResponseStream()

            'get the response from remote server
            Dim responseReader As StreamReader = New StreamReader(requestStream)
            Dim result As String = responseReader.ReadToEnd()
            If result = "New record created successfully" Then
                Insert_Subscription = True
            End If

        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
    End Function

    ''' <summary>
    ''' Asks the server whether this client code already holds a subscription with the same product
    ''' code, valid date and user count, returning True only for a response of exactly "exist".
    ''' </summary>
    Private Function Check_Subscription(ByVal client_code As String, ByVal company_name As String, ByVal product_code As String, ByVal valid_date As String, ByVal valid_users As String) As Boolean
        Check_Subscription = False
        Try
            Dim given_email As String
            Dim postData As String
            given_email = Trim(TextBoxEmail.Text)
            Dim request As HttpWebRequest = WebRequest.Create("https://subscriptions-host.example/registration_new/check_subscription_exist.php")
            Dim postBytes As Byte()
            request.Method = "POST"
            request.ContentType = "application/x-www-form-urlencoded"
            request.Proxy = Nothing

            ' Only these four fields are posted, so the company name does not take part in the
            ' match.
            postData = "client_code=" & UrlParam(client_code) & "&product_code=" & UrlParam(product_code) & "&valid_date=" & UrlParam(valid_date) & "&valid_users=" & UrlParam(valid_users)

            postBytes = System.Text.Encoding.UTF8.GetBytes(postData)

            request.ContentLength = postBytes.Length

            Dim requestStream As Stream = request.GetRequestStream()
            'write the data to be posted to the Request Stream
            requestStream.Write(postBytes, 0, postBytes.Length)
            requestStream.Close()

            Dim response As HttpWebResponse = request.GetResponse()
            requestStream = response.GetResponseStream()

            'get the response from remote server
            Dim responseReader As StreamReader = New StreamReader(requestStream)
            Dim result As String = responseReader.ReadToEnd()
            If result = "exist" Then
                Check_Subscription = True
            End If

        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
    End Function

    ''' <summary>
    ''' Registers the installation selected in DataGridViewInstallation under the stored customer's
    ''' client code and company name, and skips the post when CheckComputerExist already finds that
    ''' computer for the client code.
    ''' </summary>
    Private Function Register_Computer() As Boolean
        Register_Computer = False
        Try
            Dim company_name As String, client_code As String, computer_name As String, product_code As String, computerid As String
            Dim given_email As String
            Dim postData As String

            given_email = Trim(TextBoxEmail.Text)
            ToolStripStatusLabel1.Text = "Registering computer..."
            Me.Cursor = Cursors.WaitCursor
            ' DoEvents lets the status text and wait cursor paint before the synchronous request
            ' blocks the UI thread.
            System.Windows.Forms.Application.DoEvents()


            computerid = ""
            computer_name = ""
            product_code = ""

            'retrieve the computerid,computer_name and product_code data from currentrow selected from DataGridViewInstallation
            With Me.DataGridViewInstallation.CurrentRow
                ' Cell values are converted implicitly to String; a missing CurrentRow or a cell
                ' value that cannot convert throws, which ends in the Catch with a False result.
                computerid = .Cells("computerid").Value
                computer_name = .Cells("computer_name").Value
                product_code = .Cells("product_code").Value
            End With
            ' Company name and client code come from stored customer info, not from the text
            ' boxes.
            company_name = GetCustomerInfo("company_name")
            client_code = GetCustomerInfo("client_code")

            ' A computer that is already registered counts as success, so running this again does
            ' not post a duplicate record.
            If Not CheckComputerExist(client_code, computerid) Then
                Dim request As HttpWebRequest = WebRequest.Create("https://licensing-host.example/citrus_validate_email_2018/insert_computer_2018.php")
                Dim postBytes As Byte()
                request.Method = "POST"
                request.ContentType = "application/x-www-form-urlencoded"
                request.Proxy = Nothing

                postData = "email=" & UrlParam(given_email) & "&computerid=" & UrlParam(computerid) & "&computer_name=" & UrlParam(computer_name) & "&product_code=" & UrlParam(product_code) & "&client_code=" & UrlParam(client_code) & "&account_name=" & UrlParam(company_name)
                postBytes = System.Text.Encoding.UTF8.GetBytes(postData)

                request.ContentLength = postBytes.Length

                Dim requestStream As Stream = request.GetRequestStream()
                'write the data to be posted to the Request Stream
                requestStream.Write(postBytes, 0, postBytes.Length)
                requestStream.Close()

                Dim response As HttpWebResponse = request.GetResponse()
                requestStream = response.GetResponseStream()

                'get the response from remote server
                Dim responseReader As StreamReader = New StreamReader(requestStream)
                Dim result As String = responseReader.ReadToEnd()
                ' Only an exact match of the whole response counts; any other reply leaves the
                ' result False.
                If result = "New record created successfully" Then
                    Register_Computer = True
                End If


            Else
                Register_Computer = True

            End If

        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
            ' The Finally always resets the status text and cursor, so "Registering done..." also
            ' appears after a failure.
            ToolStripStatusLabel1.Text = "Registering done..."
            Me.Cursor = Cursors.Default

        End Try

    End Function

End Class
