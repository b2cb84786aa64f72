' Checks a customer's email address against a remote validation service and registers the client
' and this server with remote registration pages, using the form's one hidden WebBrowser1 as the
' HTTP client. Every request follows the same pattern: build a query string, navigate, pump
' messages until the page finishes loading, then read the body text and search it for marker
' phrases. Validate_Email drives the flow. It calls the validation page, then either confirms an
' existing client's stored email or calls Insert_Client_Code, and then calls Register_Server and
' Get_Account_Info. The requests share WebBrowser1, so each caller copies the body text into a
' local before the next Navigate replaces the document.
Imports System.ComponentModel
Imports System.Net.Mail
Imports MySql.Data.MySqlClient
Imports System.Text.RegularExpressions

Partial Public Class frmComputerRegistration4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when the response body contains "exist". Any error page, a "no result"
    ''' reply, an exception or a body without that word leaves the result False.
    ''' </summary>
    Private Function CheckComputerExist(ByVal client_code As String, ByVal computerid As String) As Boolean
        Dim func As Boolean = False
        Try
            WebBrowser1.Navigate("http://registration.example/registration/checkcomputerexist.php?client_code=" & client_code & "&computerid=" & computerid)
            ' DoEvents keeps processing window messages until the page is loaded, so other UI
            ' events can run while this method waits.
            While WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
                System.Windows.Forms.Application.DoEvents()
            End While
            ' The outer text of the body is the page as plain text, so every later test is a plain
            ' substring search on it.
            Dim content As String = WebBrowser1.Document.Body.OuterText
            ' These three phrases are text from the browser's own error pages rather than server
            ' replies, so all three are reported as a missing connection.
            If InStr(content, "There is no Internet connection") > 0 Then
                MsgBox("No internet connection.", 64, Me.Text)
                Exit Function
            End If
            If InStr(content, "Navigation to the webpage was canceled") > 0 Then
                MsgBox("No internet connection.", 64, Me.Text)
                Exit Function
            End If
            If InStr(content, "This page can’t be displayed") > 0 Then
                MsgBox("No internet connection.", 64, Me.Text)
                Exit Function
            End If
            If InStr(content, "no result") > 0 Then
                Exit Function
            End If
            If InStr(content, "exist") > 0 Then
                func = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return func
    End Function

    ''' <summary>
    ''' Returns the whole response body as the client ID. On an error page, a "no result" reply or
    ''' an exception it shows a message and returns Nothing.
    ''' </summary>
    Private Function GetClientID(ByVal client_code As String) As String
        Dim client_id As String = Nothing
        Try
            WebBrowser1.Navigate("http://registration.example/registration/getclientid.php?client_code=" & client_code)
            While WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
                System.Windows.Forms.Application.DoEvents()
            End While
            Dim content As String = WebBrowser1.Document.Body.OuterText
            If InStr(content, "There is no Internet connection") > 0 Then
                MsgBox("No internet connection.", 64, Me.Text)
                Exit Function
            End If
            If InStr(content, "Navigation to the webpage was canceled") > 0 Then
                MsgBox("No internet connection.", 64, Me.Text)
                Exit Function
            End If
            If InStr(content, "This page can’t be displayed") > 0 Then
                MsgBox("No internet connection.", 64, Me.Text)
                Exit Function
            End If
            If InStr(content, "no result") > 0 Then
                MsgBox("Client ID not available.", 64, Me.Text)
                Exit Function
            End If
            ' No trimming or parsing is done, so any whitespace the page adds stays in the
            ' returned ID.
            client_id = content
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return client_id
    End Function

    ''' <summary>
    ''' ButtonActivate and ButtonSubmit are enabled only when account name, client code and email
    ''' are all non-empty; one empty box disables both.
    ''' </summary>
    Private Sub Enable_Buttons_Status()
        Try
            If TextBoxAccountName.Text = vbNullString Or TextBoxClientCode.Text = vbNullString Or TextBoxEmail.Text = vbNullString Then
                ButtonActivate.Enabled = False
                ButtonSubmit.Enabled = False
            Else
                ButtonActivate.Enabled = True
                ButtonSubmit.Enabled = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonValidateEmail_Click(sender As Object, e As EventArgs) Handles ButtonValidateEmail.Click
        Validate_Email()
    End Sub

    ''' <summary>
    ''' Accepts only lowercase letters, digits, '.' (46), '_' (95), Backspace and one '@'. For
    ''' example, typing 'A' (65) is outside a–z and not '@', so Handled is set and the key is
    ''' dropped. A second '@' is dropped because the box already contains one.
    ''' </summary>
    Private Sub TextBoxEmail_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxEmail.KeyPress
        Dim strVal As String = "@"
        If (Not e.KeyChar = ChrW(Keys.Back)) Then
            If (Asc(e.KeyChar) < Asc("a") Or Asc(e.KeyChar) > Asc("z")) And (Not Asc(e.KeyChar) = 46) And (Not Asc(e.KeyChar) = 95) And (Asc(e.KeyChar) < Asc("0") Or Asc(e.KeyChar) > Asc("9")) Then
                ' strVal lists the extra characters allowed beyond the letter, digit, dot and
                ' underscore checks; here that is only '@'.
                If strVal.IndexOf(e.KeyChar) = -1 Then
                    e.Handled = True
                Else
                    If TextBoxEmail.Text.Contains("@") And e.KeyChar = "@" Then e.Handled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checks the trimmed text against the pattern and clears the box on failure. e.Cancel is never
    ''' set, so focus still moves on after the message.
    ''' </summary>
    Private Sub TextBoxEmail_Validating(sender As Object, e As CancelEventArgs) Handles TextBoxEmail.Validating
        Dim matchx As Match
        Dim strpatternUserName As String = "^[a-z][a-z|0-9|]*([_][a-z|0-9]+)*([.][a-z|0-9]+([_][a-z|0-9]+)*)?@[a-z][a-z|0-9|]*\.([a-z][a-z|0-9]*(\.[a-z][a-z|0-9]*)?)$"
        ' IgnoreCase lets uppercase letters match even though the KeyPress handler blocks typing
        ' them.
        matchx = Regex.Match(TextBoxEmail.Text.Trim(), strpatternUserName, RegexOptions.IgnoreCase)
        If matchx.Success Then
        Else
            ' An empty box also fails the pattern, so leaving the field blank shows this message
            ' too.
            MessageBox.Show("Please enter a valid Email ID", "Checking")
            TextBoxEmail.Clear()
        End If
    End Sub

    Private Sub ButtonViewCustomerInfo_Click(sender As Object, e As EventArgs) Handles ButtonViewCustomerInfo.Click
        fCustomerRegistration3.ShowDialog()
    End Sub

    ''' <summary>
    ''' Returns True at once when CheckClientExist reports the client code, without any request.
    ''' Otherwise it posts client code and company name to the insert page and returns True only
    ''' when the reply says a new record was created.
    ''' </summary>
    Private Function Register_Server() As Boolean
        Dim func As Boolean = False
        Try
            ' Client code and company name come from GetCustomerInfo, not from the text boxes.
            Dim client_code = GetCustomerInfo("client_code")
            Dim company_name = GetCustomerInfo("company_name")
            Dim count As String = ""
            If Not CheckClientExist(client_code) Then
                WebBrowser1.Navigate("http://registration.example/registration/insertserver.php?client_code=" & client_code & "&account_name=" & company_name)
                While WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
                    System.Windows.Forms.Application.DoEvents()
                End While
                Dim content As String = WebBrowser1.Document.Body.OuterText
                If InStr(content, "There is no Internet connection") > 0 Then
                    MsgBox("No internet connection.", 64, Me.Text)
                    Exit Function
                End If
                If InStr(content, "Navigation to the webpage was canceled") > 0 Then
                    MsgBox("No internet connection.", 64, Me.Text)
                    Exit Function
                End If
                If InStr(content, "This page can’t be displayed") > 0 Then
                    MsgBox("No internet connection.", 64, Me.Text)
                    Exit Function
                End If
                If InStr(content, "no result") > 0 Then
                    MsgBox("Not Available.", 64, Me.Text)
                    Exit Function
                End If
                ' "Error" is tested before the success phrase, so a reply containing both counts
                ' as a failure.
                If InStr(content, "Error") > 0 Then
                    MsgBox("Server Registration Failed.", vbExclamation, Me.Text)
                    Exit Function
                End If
                ' A reply that matches none of the phrases leaves func False with no message.
                If InStr(content, "New record created successfully") > 0 Then
                    MsgBox("This SERVER was registered successfully.", vbInformation, Me.Text)
                    func = True
                End If

            Else
                func = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return func
    End Function

    ''' <summary>
    ''' Runs the full validation: ask the service about the email, settle the client code, then
    ''' register the server and load account info. Success requires every step; only then are
    ''' Activate, Submit and View Customer Info enabled.
    ''' </summary>
    Private Sub Validate_Email()
        Try
            If TextBoxEmail.Text = vbNullString Then
                MsgBox("Please enter an Email Address to be verified.", vbExclamation, Me.Text)
                TextBoxEmail.Focus()
                ' Exit Sub inside Try still runs Finally, so the cursor and panel are restored on
                ' every early return.
                Exit Sub
            End If
            If MsgBox("Validating Email. Continue?", vbYesNo, Me.Text) = vbNo Then Exit Sub
            Cursor = Cursors.WaitCursor
            ' Disabling TableLayoutPanel2 keeps its controls unusable while the DoEvents loops
            ' below let user input through.
            TableLayoutPanel2.Enabled = False

            Dim email As String = Trim(TextBoxEmail.Text)
            ' The service is told the email, the current client code and account name, and
            ' gsProductName.
            WebBrowser1.Navigate("http://validation.example/citrus_validate_email/validate_email_2.php?email=" & email & "&client_code=" & TextBoxClientCode.Text & "&account_name=" & TextBoxAccountName.Text & "&product_version=" & gsProductName)
            While WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
                System.Windows.Forms.Application.DoEvents()
            End While
            ' Anything this page returns that is not an error or "no result" is treated as data.
            ' It is reused below both as the client code to insert and as the company name.
            Dim content As String = WebBrowser1.Document.Body.OuterText
            If InStr(content, "There is no Internet connection") > 0 Then
                MsgBox("No internet connection.", 64, Me.Text)
                Exit Sub
            End If
            If InStr(content, "Navigation to the webpage was canceled") > 0 Then
                MsgBox("No internet connection.", 64, Me.Text)
                Exit Sub
            End If
            If InStr(content, "This page can’t be displayed") > 0 Then
                MsgBox("No internet connection.", 64, Me.Text)
                Exit Sub
            End If
            If InStr(content, "The website cannot display the page") > 0 Then
                MsgBox("The website cannot display the page.", 64, Me.Text)
                Exit Sub
            End If
            If InStr(content, "no result") > 0 Then
                MsgBox("EMAIL ADDRESS WAS NOT FOUND." & vbCrLf & "Please enter your registered email " & vbCrLf & "you have submitted from our site.", vbExclamation, Me.Text)
                Exit Sub
            End If
            Dim client_code As String
            Dim fixed_client_code As String
            Dim isClientCodeInserted As Boolean = False
            Dim emailCustomer As String
            Dim company_name As String
            client_code = Nothing
            fixed_client_code = Nothing
            emailCustomer = Nothing
            company_name = Nothing

            ' With no client code in the box, SetCustomerCode supplies one and writes it back to
            ' the box. Otherwise the stored value from GetCustomerInfo is used in place of the
            ' box's text.
            If TextBoxClientCode.Text = vbNullString Then
                client_code = Trim(SetCustomerCode)
                TextBoxClientCode.Text = client_code
            Else
                client_code = Trim(GetCustomerInfo("client_code"))
            End If
            ' For a known client code, validation passes only if the stored profile email equals
            ' the typed email after trimming; the string comparison is case-sensitive.
            If Check_Client_Code_Exist(client_code) Then
                emailCustomer = Check_Email_Profile(client_code)
                If Not emailCustomer = vbNullString Then
                    If Trim(emailCustomer) = Trim(email) Then
                        isClientCodeInserted = True
                    Else
                        MsgBox("Validation Failed. Email Not Valid.", vbExclamation, Me.Text)
                    End If
                Else
                    MsgBox("Validation Failed. Email Address NOT FOUND.", vbExclamation, Me.Text)
                End If
            Else
                ' Double and single quotes are stripped from the reply before it is passed on. For
                ' example, a reply of "Acme" in quotes becomes Acme. Insert_Client_Code sends this
                ' value as account_name.
                If Not content = vbNullString Then
                    fixed_client_code = Trim(Replace(content, Chr(34), ""))
                    fixed_client_code = Trim(Replace(fixed_client_code, Chr(39), ""))
                    If Insert_Client_Code(fixed_client_code) Then
                        isClientCodeInserted = True
                    Else
                        MsgBox("Validation Failed. CLIENT CODE FAILED.", vbExclamation, Me.Text)
                    End If
                Else
                    ' company_name is still Nothing at this point, so Set_CompanyName receives
                    ' Nothing.
                    TextBoxAccountName.Text = Set_CompanyName(company_name)
                    MsgBox("Validation Failed. NO COMPANY NAME SPECIFIED.", vbExclamation, Me.Text)
                End If
            End If
            ' For both an existing client and a new insert, the account name box is filled from
            ' the quote-stripped validation reply and the email is normalised through Set_Email.
            If isClientCodeInserted Then
                company_name = Trim(Replace(content, Chr(34), ""))
                company_name = Trim(Replace(company_name, Chr(39), ""))
                TextBoxAccountName.Text = Set_CompanyName(company_name)
                If Not TextBoxEmail.Text = vbNullString Then
                    TextBoxEmail.Text = Set_Email(Trim(TextBoxEmail.Text))
                End If
                ' Both Register_Server and Get_Account_Info must return True before the success
                ' message and button enabling. If Get_Account_Info returns False, this method
                ' shows nothing further.
                If Register_Server() Then
                    If Get_Account_Info() Then
                        MsgBox("Validation Successful.", vbInformation, Me.Text)
                        ButtonActivate.Enabled = True
                        ButtonSubmit.Enabled = True
                        ButtonViewCustomerInfo.Enabled = True
                    End If
                Else
                    MsgBox("Server Registration Failed.", vbExclamation, Me.Text)
                End If

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Cursor = Cursors.Default
            TableLayoutPanel2.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same request and client-code steps as Validate_Email, with these differences.
    ''' The account name and email are updated only after a successful insert, and the
    ''' existing-client path leaves them unchanged. Get_Account_Info is not called, and View
    ''' Customer Info is not enabled.
    ''' </summary>
    Private Sub Validate_Email_original()
        Try
            If TextBoxEmail.Text = vbNullString Then
                MsgBox("Please enter an Email Address to be verified.", vbExclamation, Me.Text)
                TextBoxEmail.Focus()
                Exit Sub
            End If
            If MsgBox("Validating Email. Continue?", vbYesNo, Me.Text) = vbNo Then Exit Sub
            Cursor = Cursors.WaitCursor
            TableLayoutPanel2.Enabled = False

            Dim email As String = Trim(TextBoxEmail.Text)
            WebBrowser1.Navigate("http://validation.example/citrus_validate_email/validate_email_2.php?email=" & email & "&client_code=" & TextBoxClientCode.Text & "&account_name=" & TextBoxAccountName.Text & "&product_version=" & gsProductName)
            While WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
                System.Windows.Forms.Application.DoEvents()
            End While
            Dim content As String = WebBrowser1.Document.Body.OuterText
            If InStr(content, "There is no Internet connection") > 0 Then
                MsgBox("No internet connection.", 64, Me.Text)
                Exit Sub
            End If
            If InStr(content, "Navigation to the webpage was canceled") > 0 Then
                MsgBox("No internet connection.", 64, Me.Text)
                Exit Sub
            End If
            If InStr(content, "This page can’t be displayed") > 0 Then
                MsgBox("No internet connection.", 64, Me.Text)
                Exit Sub
            End If
            If InStr(content, "The website cannot display the page") > 0 Then
                MsgBox("The website cannot display the page.", 64, Me.Text)
                Exit Sub
            End If
            If InStr(content, "no result") > 0 Then
                MsgBox("EMAIL ADDRESS WAS NOT FOUND." & vbCrLf & "Please enter your registered email " & vbCrLf & "you have submitted from our site.", vbExclamation, Me.Text)
                Exit Sub
            End If
            Dim client_code As String
            Dim fixed_client_code As String
            Dim isClientCodeInserted As Boolean = False
            Dim emailCustomer As String
            Dim company_name As String
            client_code = Nothing
            fixed_client_code = Nothing
            emailCustomer = Nothing
            company_name = Nothing
            If TextBoxClientCode.Text = vbNullString Then
                client_code = Trim(SetCustomerCode)
                TextBoxClientCode.Text = client_code
            Else
                client_code = Trim(GetCustomerInfo("client_code"))
            End If
            If Check_Client_Code_Exist(client_code) Then
                emailCustomer = Check_Email_Profile(client_code)
                If Not emailCustomer = vbNullString Then
                    If Trim(emailCustomer) = Trim(email) Then
                        isClientCodeInserted = True
                    Else
                        MsgBox("Validation Failed. Email Not Valid.", vbExclamation, Me.Text)
                    End If
                Else
                    MsgBox("Validation Failed. Email Address NOT FOUND.", vbExclamation, Me.Text)
                End If
            Else
                If Not content = vbNullString Then
                    fixed_client_code = Trim(Replace(content, Chr(34), ""))
                    fixed_client_code = Trim(Replace(fixed_client_code, Chr(39), ""))
                    If Insert_Client_Code(fixed_client_code) Then
                        ' The quote-stripped reply is written to the account name box right after
                        ' the insert succeeds.
                        TextBoxAccountName.Text = Set_CompanyName(fixed_client_code)
                        If Not TextBoxEmail.Text = vbNullString Then
                            TextBoxEmail.Text = Set_Email(Trim(TextBoxEmail.Text))
                        End If
                        isClientCodeInserted = True
                    Else
                        MsgBox("Validation Failed. CLIENT CODE FAILED.", vbExclamation, Me.Text)
                    End If
                Else
                    TextBoxAccountName.Text = Set_CompanyName(company_name)
                    MsgBox("Validation Failed. NO COMPANY NAME SPECIFIED.", vbExclamation, Me.Text)
                End If
            End If
            If isClientCodeInserted Then
                If Register_Server() Then
                    MsgBox("Validation Successful.", vbInformation, Me.Text)
                    ButtonActivate.Enabled = True
                    ButtonSubmit.Enabled = True
                Else
                    MsgBox("Server Registration Failed.", vbExclamation, Me.Text)
                End If
            End If
            ' This message appears whenever the Try block reaches its end, including after the
            ' failure messages above; only early exits and exceptions skip it.
            MsgBox("Activation done.", vbInformation, Me.Text)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Cursor = Cursors.Default
            TableLayoutPanel2.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Sends the typed email, the client code from the box wrapped in double quotes, the
    ''' company_name argument as account_name, and gsProductName to the insert page. Returns True
    ''' only on the "New record created successfully" reply.
    ''' </summary>
    Private Function Insert_Client_Code(company_name As String) As Boolean
        Dim func As Boolean = False
        Try
            Dim email = Trim(TextBoxEmail.Text)
            ' Chr(34) adds a double quote on each side of TextBoxClientCode.Text. For example, ABC
            ' is sent as "ABC".
            WebBrowser1.Navigate("http://validation.example/citrus_validate_email/insert_clientcode.php?email=" & email & "&client_code=" & Chr(34) & TextBoxClientCode.Text & Chr(34) & "&account_name=" & company_name & "&product_version=" & gsProductName)
            While WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
                System.Windows.Forms.Application.DoEvents()
            End While
            Dim content As String = WebBrowser1.Document.Body.OuterText
            If InStr(content, "There is no Internet connection") > 0 Then
                MsgBox("No internet connection.", 64, Me.Text)
                Exit Function
            End If
            If InStr(content, "Navigation to the webpage was canceled") > 0 Then
                MsgBox("No internet connection.", 64, Me.Text)
                Exit Function
            End If
            If InStr(content, "This page can’t be displayed") > 0 Then
                MsgBox("No internet connection.", 64, Me.Text)
                Exit Function
            End If
            If InStr(content, "The website cannot display the page") > 0 Then
                MsgBox("The website cannot display the page.", 64, Me.Text)
                Exit Function
            End If
            ' An "Error" reply returns False without a message, leaving the caller to report the
            ' failure.
            If InStr(content, "Error") > 0 Then
                func = False
                Exit Function
            End If
            If InStr(content, "New record created successfully") > 0 Then
                func = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return func
    End Function

End Class
