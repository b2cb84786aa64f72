' Validates a customer's email against a remote service and, on success, stores the client code,
' company name and email and unlocks the activation buttons. Two request styles appear.
' CheckClientExist and CheckComputerExist POST a form-encoded body through HttpWebRequest and read
' the reply directly. GetClientID, Register_Server and both Validate_Email routines navigate the
' WebBrowser1 control to a query-string URL, pump messages until the page completes, then search
' its body text for known phrases. Validate_Email, run from the validate button, resolves the
' client code, reconciles it with the server reply and then loads account info;
' Validate_Email_2017 also checks the profile email and registers the server first.
Imports System.ComponentModel

Partial Public Class frmComputerRegistration3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when the whole reply body equals "exist"; any other text, an empty reply
    ''' or a caught exception (shown in a message box) gives False.
    ''' </summary>
    Private Function CheckClientExist(client_code As String) As Boolean
        Dim bReturn As Boolean = False
        Try
            ' Setting Proxy to Nothing makes the request skip any default proxy and connect
            ' directly.
            With Net.HttpWebRequest.Create("http://registration.example/registration_new/checkclientexist.php")
                .Method = "POST"
                .ContentType = "application/x-www-form-urlencoded"
                .Proxy = Nothing

                Dim Parameters As String = "client_code=" & client_code

                Dim byteArray() As Byte = System.Text.Encoding.UTF8.GetBytes(Parameters)
                ' ContentLength counts bytes, not characters, and must be set before
                ' GetRequestStream; for example "client_code=é" is 13 characters but 14 UTF-8
                ' bytes.
                .ContentLength = byteArray.Length

                Dim dataStream As System.IO.Stream = .GetRequestStream()
                dataStream.Write(byteArray, 0, byteArray.Length)
                ' Closing the request stream completes the body so that GetResponse can send it
                ' and wait for the reply.
                dataStream.Close()

                Dim hwrResponses As Net.HttpWebResponse
                hwrResponses = .GetResponse()

                dataStream = hwrResponses.GetResponseStream()
                Dim reader As New System.IO.StreamReader(dataStream)
                Dim responseFromServer = reader.ReadToEnd()

                ' The match is on the entire body, so a reply such as "exist" followed by a
                ' newline does not count.
                If responseFromServer = "exist" Then
                    bReturn = True
                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return bReturn
    End Function

    ''' <summary>
    ''' Follows the same POST-and-compare pattern as CheckClientExist. The posted fields are the
    ''' trimmed text of TextBoxEmail and the computerid argument.
    ''' </summary>
    Private Function CheckComputerExist(client_code As String, computerid As String) As Boolean
        Dim bReturn As Boolean = False
        Try
            Dim strEmail As String = Trim(TextBoxEmail.Text)

            With Net.HttpWebRequest.Create("https://validation.example/validate_email_2018/checkcomputerexist.php")
                .Method = "POST"
                .ContentType = "application/x-www-form-urlencoded"
                .Proxy = Nothing

                Dim Parameters As String = "email=" & strEmail & "&computerid=" & computerid

                Dim byteArray() As Byte = System.Text.Encoding.UTF8.GetBytes(Parameters)
                .ContentLength = byteArray.Length

                Dim dataStream As System.IO.Stream = .GetRequestStream()
                dataStream.Write(byteArray, 0, byteArray.Length)
                dataStream.Close()

                Dim hwrResponses As Net.HttpWebResponse
                hwrResponses = .GetResponse()

                dataStream = hwrResponses.GetResponseStream()
                Dim reader As New System.IO.StreamReader(dataStream)
                Dim responseFromServer = reader.ReadToEnd()

                If responseFromServer = "exist" Then
                    bReturn = True
                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return bReturn
    End Function

    ''' <summary>
    ''' Returns the full body text of the page on success, untrimmed. Returns Nothing when a
    ''' connection phrase or "no result" is found, or when an exception occurs, each after a message
    ''' box.
    ''' </summary>
    Private Function GetClientID(client_code As String) As String
        Dim bReturn As String = Nothing
        Try
            Me.WebBrowser1.Navigate("http://registration.example/registration/getclientid.php?client_code=" & client_code)
            ' The loop has no time limit and ends only when the control reports Complete. DoEvents
            ' keeps the form processing events meanwhile, so other handlers can run during the
            ' wait.
            While Me.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
                Application.DoEvents()
            End While
            Dim aspIn As String = Me.WebBrowser1.Document.Body.OuterText
            ' InStr finds the phrase anywhere in the page text, so the page only has to contain
            ' it. Connection failures are checked before "no result".
            If InStr(aspIn, "There is no Internet connection") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Text)
                Exit Function
            End If

            If InStr(aspIn, "Navigation to the webpage was canceled") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Text)
                Exit Function
            End If

            If InStr(aspIn, "This page can’t be displayed") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Text)
                Exit Function
            End If

            If InStr(aspIn, "no result") > 0 Then
                MsgBox("Client ID not available.", MsgBoxStyle.Information, Text)
                Exit Function
            End If

            bReturn = aspIn
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return bReturn
    End Function

    ''' <summary>
    ''' A VB String compared with Nothing is also equal to "", so an empty box counts as missing.
    ''' Both buttons are enabled only when all three boxes hold text. Or evaluates every operand.
    ''' </summary>
    Private Sub Enable_Buttons_Status()
        Try
            If TextBoxAccountName.Text = Nothing Or TextBoxClientCode.Text = Nothing Or TextBoxEmail.Text = Nothing Then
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

    Private Sub TextBoxEmail_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxEmail.KeyPress
    End Sub

    Private Sub TextBoxEmail_Validating(sender As Object, e As CancelEventArgs) Handles TextBoxEmail.Validating
    End Sub

    ''' <summary>
    ''' Opens the customer form modally; this handler resumes only after that form closes.
    ''' </summary>
    Private Sub ButtonViewCustomerInfo_Click(sender As Object, e As EventArgs) Handles ButtonViewCustomerInfo.Click
        fCustomerRegistration3.ShowDialog()
    End Sub

    ''' <summary>
    ''' Returns True when CheckClientExist reports the client already present, or when the insert
    ''' page reports "New record created successfully". Every other outcome returns False, most
    ''' after a message box.
    ''' </summary>
    Private Function Register_Server() As Boolean
        Dim bOK As Boolean = False
        Try
            Dim company_name As String
            Dim client_code = GetCustomerInfo("client_code")
            company_name = GetCustomerInfo("company_name")
            Dim Address As String = ""

            ' CheckClientExist also returns False after a network exception, so an exception in
            ' that call leads to an insert attempt here.
            If CheckClientExist(client_code) = False Then

                ' Client code and company name come from stored customer info via GetCustomerInfo,
                ' not from the text boxes.
                Me.WebBrowser1.Navigate("http://registration.example/registration/insertserver.php?client_code=" & client_code & "&account_name=" & company_name)
                While Me.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
                    Application.DoEvents()
                End While
                Dim aspIn As String = Me.WebBrowser1.Document.Body.OuterText
                If InStr(aspIn, "There is no Internet connection") > 0 Then
                    MsgBox("No internet connection.", MsgBoxStyle.Information, Text)
                    Exit Function
                End If

                If InStr(aspIn, "Navigation to the webpage was canceled") > 0 Then
                    MsgBox("No internet connection.", MsgBoxStyle.Information, Text)
                    Exit Function
                End If

                If InStr(aspIn, "This page can’t be displayed") > 0 Then
                    MsgBox("No internet connection.", MsgBoxStyle.Information, Text)
                    Exit Function
                End If

                If InStr(aspIn, "no result") > 0 Then
                    MsgBox("Not Available.", MsgBoxStyle.Information, Text)
                    Exit Function
                End If

                ' This check runs before the success check, so a page containing "Error" anywhere
                ' fails even if it also holds the success text.
                If InStr(aspIn, "Error") > 0 Then
                    MsgBox("Server Registration Failed.", MsgBoxStyle.Exclamation, Text)
                    Exit Function
                End If

                If InStr(aspIn, "New record created successfully") > 0 Then
                    MsgBox("This SERVER was registered successfully.", MsgBoxStyle.Information, Text)
                    bOK = True
                Else
                    ' A reply matching none of the phrases ends the function with False and no
                    ' message.
                    Exit Function
                End If
            Else
                bOK = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return bOK
    End Function

    ''' <summary>
    ''' Flow: confirm, lock the UI, query the service, reject connection or "no result" pages,
    ''' resolve the client code, decide whether validation passed, then fill in the fields and load
    ''' account info.
    ''' </summary>
    Private Sub Validate_Email()
        Try
            If TextBoxEmail.Text = Nothing Then
                MsgBox("Please enter an Email Address to be verified.", MsgBoxStyle.Exclamation, Text)
                TextBoxEmail.Focus()
                Exit Sub
            End If

            ' MsgBox returns a MsgBoxResult; comparing it with vbNo detects the No button.
            Dim iAns As Integer = MsgBox("Validating Email. Continue?", MsgBoxStyle.YesNo, Text)
            If iAns = vbNo Then Exit Sub
            ' Any Exit Sub from here on still runs the Finally block, which unlocks the panel and
            ' resets the cursor. An early exit at the empty-email or No prompt also reaches
            ' Finally, so the status text reads "done" even then.
            ToolStripStatusLabel1.Text = "Processing Validation..."
            Cursor = Cursors.WaitCursor
            TableLayoutPanel2.Enabled = False

            Dim strEmail As String = Trim(TextBoxEmail.Text)
            ' The email is trimmed, but the client code and account name go in exactly as typed,
            ' together with gsProductName.
            Me.WebBrowser1.Navigate("https://validation.example/validate_email_2018/validate_email_2018_V45.php?email=" & strEmail & "&client_code=" & TextBoxClientCode.Text & "&account_name=" & TextBoxAccountName.Text & "&product_version=" & gsProductName)
            While Me.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
                Application.DoEvents()
            End While
            ' From here, aspIn holds the whole visible page text and is reused below as the
            ' company name.
            Dim aspIn As String = Me.WebBrowser1.Document.Body.OuterText
            If InStr(aspIn, "There is no Internet connection") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Text)
                Exit Sub
            End If

            If InStr(aspIn, "Navigation to the webpage was canceled") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Text)
                Exit Sub
            End If

            If InStr(aspIn, "This page can’t be displayed") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Text)
                Exit Sub
            End If

            If InStr(aspIn, "The website cannot display the page") > 0 Then
                MsgBox("The website cannot display the page.", MsgBoxStyle.Information, Text)
                Exit Sub
            End If

            If InStr(aspIn, "no result") > 0 Then
                MsgBox("EMAIL ADDRESS IS NOT VALID." & vbNewLine & "Please enter your registered email " & vbNewLine & "you have submitted from our site.", MsgBoxStyle.Exclamation, Text)
                Exit Sub
            End If

            Dim sClientCode As String = Nothing
            Dim sMsg As String = Nothing
            Dim bValidated As Boolean = False
            'Check client code exist
            If TextBoxClientCode.Text = Nothing Then
                sClientCode = Trim(SetCustomerCode())
                TextBoxClientCode.Text = sClientCode
            Else
                sClientCode = Trim(GetCustomerInfo("client_code"))
            End If

            ' Three-way choice. A code that already exists passes. Otherwise a non-empty reply is
            ' stored through Insert_Client_Code2. Otherwise validation fails. "aspIn = Nothing =
            ' False" groups as (aspIn = Nothing) = False, meaning the reply is not empty.
            If Check_Client_Code_Exist(sClientCode) = True Then
                bValidated = True
            ElseIf aspIn = Nothing = False Then
                'Update client code
                sMsg = Trim(Replace(aspIn, Chr(34), "")) 'Replace Quotation mark
                sMsg = Trim(Replace(sMsg, "'", "")) 'Replace Apostrophe 
                If Insert_Client_Code2(sMsg) = True Then
                    bValidated = True
                Else
                    MsgBox("Validation Failed. CLIENT CODE UPDATE FAILED.", MsgBoxStyle.Exclamation, Text)
                End If
            Else
                ' sMsg has not been assigned on this path, so Set_CompanyName receives Nothing
                ' here.
                TextBoxAccountName.Text = Set_CompanyName(sMsg)
                MsgBox("Validation Failed. NO COMPANY NAME SPECIFIED.", MsgBoxStyle.Exclamation, Text)
            End If

            If bValidated = True Then
                ' The cleaned reply becomes the company name. For example, a reply of "Acme's"
                ' (with its quotes) becomes Acmes.
                sMsg = Trim(Replace(aspIn, Chr(34), "")) 'Replace Quotation mark
                sMsg = Trim(Replace(sMsg, "'", "")) 'Replace Apostrophe 
                TextBoxAccountName.Text = Set_CompanyName(sMsg)
                ' Set_Email is called only when the box holds text, and its result is written back
                ' into the box.
                If TextBoxEmail.Text = Nothing = False Then
                    TextBoxEmail.Text = Set_Email(Trim(TextBoxEmail.Text))
                End If
                ' The buttons are enabled directly here, not through Enable_Buttons_Status. If
                ' Get_Account_Info returns False, no success message appears and the buttons keep
                ' their earlier state.
                If Get_Account_Info() = True Then
                    MsgBox("Validation Successful.", MsgBoxStyle.Information, Text)
                    ButtonActivate.Enabled = True
                    ButtonSubmit.Enabled = True
                    ButtonViewCustomerInfo.Enabled = True
                    ' Copies the stored subscription plan to the parent window's status label, so
                    ' it must run after Get_Account_Info has loaded the account.
                    MDIParent1.StatusPlan.Text = Module1.GetCustomerInfo("subscription_plan")
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Runs on every exit path, including exceptions, so the panel is never left disabled.
            ToolStripStatusLabel1.Text = "Processing Validation done..."
            Cursor = Cursors.Default
            TableLayoutPanel2.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as Validate_Email, with three differences. When the client code exists, the stored
    ''' profile email must also match. The new code is stored with Insert_Client_Code.
    ''' Register_Server must succeed before account info is loaded.
    ''' </summary>
    Private Sub Validate_Email_2017()
        Try
            If TextBoxEmail.Text = Nothing Then
                MsgBox("Please enter an Email Address to be verified.", MsgBoxStyle.Exclamation, Text)
                TextBoxEmail.Focus()
                Exit Sub
            End If

            Dim iAns As Integer = MsgBox("Validating Email. Continue?", MsgBoxStyle.YesNo, Text)
            If iAns = vbNo Then Exit Sub
            ToolStripStatusLabel1.Text = "Processing Validation..."
            Cursor = Cursors.WaitCursor
            TableLayoutPanel2.Enabled = False

            Dim strEmail As String = Trim(TextBoxEmail.Text)
            Me.WebBrowser1.Navigate("http://validation.example/validate_email/validate_email_2.php?email=" & strEmail & "&client_code=" & TextBoxClientCode.Text & "&account_name=" & TextBoxAccountName.Text & "&product_version=" & gsProductName)
            While Me.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
                Application.DoEvents()
            End While
            Dim aspIn As String = Me.WebBrowser1.Document.Body.OuterText
            If InStr(aspIn, "There is no Internet connection") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Text)
                Exit Sub
            End If

            If InStr(aspIn, "Navigation to the webpage was canceled") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Text)
                Exit Sub
            End If

            If InStr(aspIn, "This page can’t be displayed") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Text)
                Exit Sub
            End If

            If InStr(aspIn, "The website cannot display the page") > 0 Then
                MsgBox("The website cannot display the page.", MsgBoxStyle.Information, Text)
                Exit Sub
            End If

            If InStr(aspIn, "no result") > 0 Then
                MsgBox("EMAIL ADDRESS WAS NOT FOUND." & vbNewLine & "Please enter your registered email " & vbNewLine & "you have submitted from our site.", MsgBoxStyle.Exclamation, Text)
                Exit Sub
            End If

            Dim sClientCode As String = Nothing
            Dim sMsg As String = Nothing
            Dim bValidated As Boolean = False
            'Check client code exist
            If TextBoxClientCode.Text = Nothing Then
                sClientCode = Trim(SetCustomerCode())
                TextBoxClientCode.Text = sClientCode
            Else
                sClientCode = Trim(GetCustomerInfo("client_code"))
            End If

            If Check_Client_Code_Exist(sClientCode) = True Then
                ' Check_Email_Profile supplies the email on record for this code; an empty result
                ' is reported as not found.
                Dim strEmail2 As String = Check_Email_Profile(sClientCode)
                If strEmail2 = Nothing = False Then
                    ' Both sides are trimmed, so only surrounding spaces are ignored; any other
                    ' difference fails.
                    If Trim(strEmail2) = Trim(strEmail) Then
                        bValidated = True
                    Else
                        MsgBox("Validation Failed. Email Not Valid.", MsgBoxStyle.Exclamation, Text)
                    End If
                Else
                    MsgBox("Validation Failed. Email Address NOT FOUND.", MsgBoxStyle.Exclamation, Text)
                End If
                'Update client code
            ElseIf aspIn = Nothing = False Then
                sMsg = Trim(Replace(aspIn, Chr(34), "")) 'Replace Quotation mark
                sMsg = Trim(Replace(sMsg, "'", "")) 'Replace Apostrophe 
                If Insert_Client_Code(sMsg) = True Then
                    bValidated = True
                Else
                    MsgBox("Validation Failed. CLIENT CODE FAILED.", MsgBoxStyle.Exclamation, Text)
                End If
            Else
                TextBoxAccountName.Text = Set_CompanyName(sMsg)
                MsgBox("Validation Failed. NO COMPANY NAME SPECIFIED.", MsgBoxStyle.Exclamation, Text)
            End If

            If bValidated = True Then
                sMsg = Trim(Replace(aspIn, Chr(34), "")) 'Replace Quotation mark
                sMsg = Trim(Replace(sMsg, "'", "")) 'Replace Apostrophe 
                TextBoxAccountName.Text = Set_CompanyName(sMsg)
                If TextBoxEmail.Text = Nothing = False Then
                    TextBoxEmail.Text = Set_Email(Trim(TextBoxEmail.Text))
                End If
                ' Register_Server shows its own messages, so a failure there can be followed by a
                ' second "Server Registration Failed." box from the Else branch.
                If Register_Server() = True Then
                    If Get_Account_Info() = True Then
                        MsgBox("Validation Successful.", MsgBoxStyle.Information, Text)
                        ButtonActivate.Enabled = True
                        ButtonSubmit.Enabled = True
                        ButtonViewCustomerInfo.Enabled = True
                        MDIParent1.StatusPlan.Text = Module1.GetCustomerInfo("subscription_plan")
                    End If
                Else
                    MsgBox("Server Registration Failed.", MsgBoxStyle.Exclamation, Text)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Restores the status text, cursor and panel whichever path ended the routine.
            ToolStripStatusLabel1.Text = "Processing Validation done..."
            Cursor = Cursors.Default
            TableLayoutPanel2.Enabled = True
        End Try
    End Sub

End Class
