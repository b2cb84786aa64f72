' Registers and activates the computer selected in DataGridViewInstallation against remote
' registration pages. Each request points WebBrowser1 at a URL built from query values, spins on
' Application.DoEvents until ReadyState is Complete, and then searches the page body's text for
' known phrases. Register_Computer checks the row's product against the subscription, makes sure a
' matching subscription record exists (checking first, then inserting), confirms the client, and
' inserts the computer if it is absent. Along the way it stores the subscription's valid date and
' user count in valid_date_subs and valid_users. Activate_Computer and Check_Activate_Computer
' later send those fields, so registration has to run before them. Every request shares
' WebBrowser1 and waits for its page before moving on, so requests run one after another.
Partial Public Class frmComputerRegistration4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Asks the validation page whether client_code is known. It returns True when the body
    ''' contains "exist" and False when it contains "no result". Connection-failure pages, an
    ''' unmatched body and an exception all end with the Boolean default False, so False covers both
    ''' an absent code and a request that did not complete.
    ''' </summary>
    Private Function Check_Client_Code_Exist(client_code As String) As Boolean
        Try
            ' The code is wrapped in literal double quotes, so ABC is sent as client_code="ABC".
            WebBrowser1.Navigate("http://validation.example/validate_email/check_client_code_exist.php?client_code=" & """" & client_code & """")

            ' Navigate returns at once; this loop pumps the message queue so the control can load
            ' the page, and holds the method here until ReadyState reaches Complete.
            Do While WebBrowser1.ReadyState <> Windows.Forms.WebBrowserReadyState.Complete
                Application.DoEvents()
            Loop

            ' OuterText is the rendered text of the body, so the phrases below can match either
            ' the server's own reply or an error page shown by the browser.
            Dim sResponse As String = WebBrowser1.Document.Body.OuterText

            ' InStr gives the 1-based position of the phrase, or 0 when it is absent, so > 0 means
            ' the body contains it; these three phrases are all reported as a missing connection.
            If InStr(sResponse, "There is no Internet connection") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Me.Text)
                Exit Function
            ElseIf InStr(sResponse, "Navigation to the webpage was canceled") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Me.Text)
                Exit Function
            ElseIf InStr(sResponse, "This page can’t be displayed") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Me.Text)
                Exit Function
            ElseIf InStr(sResponse, "no result") > 0 Then
                ' Because this branch is tested before "exist", a body containing both phrases
                ' yields False.
                Return False

            ElseIf InStr(sResponse, "exist") > 0 Then
                Return True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Function
        End Try
    End Function
    ''' <summary>
    ''' Returns the whole body text of the profile page for client_code. It returns Nothing when the
    ''' body says "no result", when a connection-failure phrase is found, or when an exception
    ''' occurs: in those branches Exit Function leaves the function's own return value unset, which
    ''' for String is Nothing.
    ''' </summary>
    Private Function Check_Email_Profile(client_code As String) As String
        Dim Result As String = Nothing
        Try
            WebBrowser1.Navigate("http://validation.example/validate_email/check_email_profile.php?client_code=" & """" & client_code & """")

            Do While WebBrowser1.ReadyState <> Windows.Forms.WebBrowserReadyState.Complete
                Application.DoEvents()
            Loop

            Dim sResponse As String = WebBrowser1.Document.Body.OuterText

            If InStr(sResponse, "There is no Internet connection") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Me.Text)
                Exit Function
            ElseIf InStr(sResponse, "Navigation to the webpage was canceled") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Me.Text)
                Exit Function
            ElseIf InStr(sResponse, "This page can’t be displayed") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Me.Text)
                Exit Function
            ElseIf InStr(sResponse, "no result") > 0 Then
                Result = Nothing
                Exit Function

            Else
                ' Any body not matched above is returned as it is, without trimming.
                Result = sResponse
                Return Result
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Function
        End Try
    End Function
    ''' <summary>
    ''' Asks the registration page to create a subscription row from the email in TextBoxEmail, the
    ''' client, the product, gsProductName as product_version, the valid date and the user count. It
    ''' returns True only when the reply contains "New record created successfully".
    ''' </summary>
    Private Function Insert_Subscription(client_code As String, company_name As String, product_code As String, valid_date As String, valid_users As String) As Boolean
        Try
            Dim email As String
            ' Leading and trailing spaces typed in the email box are removed before sending.
            email = Trim(TextBoxEmail.Text)

            WebBrowser1.Navigate("http://registration.example/registration/insert_subscription.php?email=" & email & "&client_code=" & client_code & "&account_name=" & company_name & "&product_code=" & product_code & "&product_version=" & gsProductName & "&valid_date=" & valid_date & "&valid_users=" & valid_users)

            Do While WebBrowser1.ReadyState <> Windows.Forms.WebBrowserReadyState.Complete
                Application.DoEvents()
            Loop


            Dim sResponse As String = WebBrowser1.Document.Body.OuterText

            If InStr(sResponse, "There is no Internet connection") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Me.Text)
                Exit Function

            ElseIf InStr(sResponse, "Navigation to the webpage was canceled") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Me.Text)
                Exit Function

            ElseIf InStr(sResponse, "This page can’t be displayed") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Me.Text)
                Exit Function

            ElseIf InStr(sResponse, "The website cannot display the page") > 0 Then
                MsgBox("The website cannot display the page.", MsgBoxStyle.Information, Me.Text)
                Exit Function

            ElseIf InStr(sResponse, "Error") > 0 Then
                ' "Error" is tested before the success phrase, so a reply containing both yields
                ' False; a reply containing neither also ends as False.
                Return False
            ElseIf InStr(sResponse, "New record created successfully") > 0 Then
                Return True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Function
        End Try

    End Function
    ''' <summary>
    ''' Asks whether a subscription already matches the client, product, valid date and user count.
    ''' It returns True on "exist" and False on "no result" or on any failure branch;
    ''' Register_Computer inserts a subscription whenever this returns False.
    ''' </summary>
    Private Function Check_Subscription(client_code As String, company_name As String, product_code As String, valid_date As String, valid_users As String) As Boolean
        Try
            Dim email As String
            email = Trim(TextBoxEmail.Text)

            WebBrowser1.Navigate("http://registration.example/registration/check_subscription_exist.php?" & "&client_code=" & client_code & "&product_code=" & product_code & "&valid_date=" & valid_date & "&valid_users=" & valid_users)

            Do While WebBrowser1.ReadyState <> Windows.Forms.WebBrowserReadyState.Complete
                Application.DoEvents()
            Loop

            Dim sResponse As String = WebBrowser1.Document.Body.OuterText

            If InStr(sResponse, "There is no Internet connection") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Me.Text)
                Exit Function
            ElseIf InStr(sResponse, "Navigation to the webpage was canceled") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Me.Text)
                Exit Function
            ElseIf InStr(sResponse, "This page can’t be displayed") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Me.Text)
                Exit Function
            ElseIf InStr(sResponse, "The website cannot display the page") > 0 Then
                MsgBox("The website cannot display the page.", MsgBoxStyle.Information, Me.Text)
                Exit Function
            ElseIf InStr(sResponse, "no result") > 0 Then
                ' As in the other checks, "no result" wins over "exist" because it is tested
                ' first.
                Return False
            ElseIf InStr(sResponse, "exist") > 0 Then
                Return True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Function
        End Try

    End Function
    'Computer Registration
    Private Function Register_Computer() As Boolean
        ' Assigning the function name sets the return value up front, so every Exit Function
        ' below, and the Catch, returns False unless a success branch sets it to True.
        Register_Computer = False
        Try
            Dim company_name As String
            Dim client_code As String
            Dim computer_name As String
            Dim computerid As String
            Dim product_code As String
            Dim result_product_code As String
            Dim valid_users_check As String

            computerid = ""
            computer_name = ""
            product_code = ""

            'Validate Current Selected Corresponding Client code

            Dim row As DataGridViewRow
            ' CurrentRow is the grid's selected row; with no current row, reading Cells throws,
            ' and the Catch shows the message and returns False.
            row = DataGridViewInstallation.CurrentRow
            computerid = row.Cells("computerid").Value
            computer_name = row.Cells("computer_name").Value
            product_code = row.Cells("product_code").Value
            row = Nothing

            ' The customer name and client code come from GetCustomerInfo by key and feed every
            ' request below.
            company_name = GetCustomerInfo("company_name")
            client_code = GetCustomerInfo("client_code")

            result_product_code = ""

            ' This is stored in the field valid_date_subs rather than a local, so
            ' Activate_Computer and Check_Activate_Computer reuse the date fetched here.
            valid_date_subs = Trim(Get_Subscription_Valid_Date())

            valid_users_check = Get_Subscription_Valid_Users()

            ' VB compares a string with Nothing as if with an empty string, so both Nothing and ""
            ' skip the update. Only an all-digit string such as "12" is stored in valid_users;
            ' "12a" or "-3" leaves valid_users at its previous value.
            If valid_users_check <> Nothing Then
                If valid_users_check.All(AddressOf Char.IsDigit) = True Then
                    valid_users = valid_users_check
                End If
            End If


            result_product_code = Get_Subscription_Product_Code()

            ' Both codes are trimmed, so " P1 " matches "P1"; any other difference stops
            ' registration.
            If Trim(result_product_code) <> Trim(product_code) Then
                MsgBox("No Subscription for this product.", MsgBoxStyle.Exclamation, Me.Text)
                Exit Function
            End If


            ' Because Nothing compares equal to "", this rejects a missing, empty or all-space
            ' date.
            If Trim(valid_date_subs) = Nothing Then
                MsgBox("Valid Date NOT VALID", MsgBoxStyle.Exclamation, Me.Text)
                Exit Function
            End If

            ' Rejects zero or negative counts; when the reply above was empty or not all digits,
            ' the value tested is whatever valid_users held before.
            If valid_users = 0 Or valid_users <= 0 Then
                MsgBox("Valid Users NOT VALID", MsgBoxStyle.Exclamation, Me.Text)
                Exit Function
            End If


            'Product Code

            If Check_Subscription(client_code, company_name, product_code, valid_date_subs, valid_users) = False Then
                ' The insert runs only when the check returns False, which also happens when the
                ' check hits a connection-failure page or an exception. A failed insert stops
                ' registration, while a True check skips the insert.
                If Insert_Subscription(client_code, company_name, product_code, valid_date_subs, valid_users) = False Then
                    MsgBox("Subscription Failed.", MsgBoxStyle.Information, Me.Text)
                    Exit Function
                End If
            End If


            'Check if client exist in the client table.

            Dim result_client_id As String
            result_client_id = ""


            ' The client must pass CheckClientExist and yield a non-empty id from GetClientID;
            ' that trimmed id is then sent as client_id.
            If CheckClientExist(client_code) = False Then
                MsgBox("Not a registered SERVER.", MsgBoxStyle.Information, Me.Text)
                Exit Function
            Else
                result_client_id = Trim(GetClientID(client_code))
                ' Nothing equals "" here, so an empty or all-space id is rejected as well.
                If result_client_id = Nothing Then
                    MsgBox("Not a registered SERVER.", MsgBoxStyle.Information, Me.Text)
                    Exit Function
                End If
            End If

            ' Only a computer that CheckComputerExist does not report is inserted; otherwise the
            ' Else branch returns True without any request.
            If CheckComputerExist(client_code, computerid) = False Then

                ' The insert sends the client id, the row's computer id, name and product code,
                ' plus the client code and the company name as account_name.
                WebBrowser1.Navigate("http://registration.example/registration/insertcomputer.php?client_id=" & result_client_id & "&computerid=" & computerid & "&computer_name=" & computer_name & "&product_code=" & product_code & "&client_code=" & client_code & "&account_name=" & company_name)

                Do While WebBrowser1.ReadyState <> Windows.Forms.WebBrowserReadyState.Complete
                    Application.DoEvents()
                Loop

                Dim sResponse As String = WebBrowser1.Document.Body.OuterText

                If InStr(sResponse, "There is no Internet connection") > 0 Then
                    MsgBox("No internet connection.", MsgBoxStyle.Information, Me.Text)
                    Exit Function

                ElseIf InStr(sResponse, "Navigation to the webpage was canceled") > 0 Then
                    MsgBox("No internet connection.", MsgBoxStyle.Information, Me.Text)
                    Exit Function

                ElseIf InStr(sResponse, "This page can’t be displayed") > 0 Then
                    MsgBox("No internet connection.", MsgBoxStyle.Information, Me.Text)
                    Exit Function

                ElseIf InStr(sResponse, "no result") > 0 Then
                    MsgBox("Not Available.", MsgBoxStyle.Information, Me.Text)
                    Exit Function

                ElseIf InStr(sResponse, "Error") > 0 Then
                    ' Unlike the other failures, the server's own reply text is shown to the user.
                    MsgBox(sResponse, MsgBoxStyle.Information, Me.Text)
                    Exit Function

                ElseIf InStr(sResponse, "New record created successfully") > 0 Then
                    ' Only this phrase marks a new computer row as registered; a reply matching
                    ' none of the phrases leaves the result False.
                    Register_Computer = True
                    Exit Function

                End If
            Else
                Register_Computer = True
                Exit Function

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Requests activation for the grid's current computer under the subscription found by
    ''' Get_Subscription_ID, sending valid_users and valid_date_subs as Register_Computer left them.
    ''' It returns True only when the reply matches none of the listed phrases and
    ''' Validate_Activation accepts its trimmed text; every other branch shows a message or nothing
    ''' and returns False.
    ''' </summary>
    Private Function Activate_Computer() As Boolean

        Activate_Computer = False
        Try
            Dim company_name As String
            Dim client_code As String
            Dim computerid As String
            Dim installation_id As String
            Dim computer_name As String
            Dim product_code As String
            Dim user_id As String
            Dim idsubscription As String

            client_code = GetCustomerInfo("client_code")
            company_name = GetCustomerInfo("company_name")
            computerid = ""
            installation_id = ""
            product_code = ""
            computer_name = ""
            user_id = "20"

            Dim row As DataGridViewRow
            row = DataGridViewInstallation.CurrentRow
            installation_id = row.Cells("idinstallation").Value
            computerid = row.Cells("computerid").Value
            computer_name = row.Cells("computer_name").Value
            product_code = row.Cells("product_code").Value
            row = Nothing


            ' The subscription id is looked up with the same five values that registration used to
            ' check and insert the subscription.
            idsubscription = Get_Subscription_ID(client_code, company_name, product_code, valid_date_subs, valid_users)

            ' Nothing compares equal to "", so an empty id skips the request entirely and the
            ' function returns False without a message.
            If idsubscription <> Nothing Then

                WebBrowser1.Navigate("http://registration.example/registration/activate_computer.php?client_code=" & client_code & "&account_name=" & company_name & "&computerid=" & computerid & "&computer_name=" & computer_name & "&product_code=" & product_code & "&valid_users=" & valid_users.ToString & "&valid_date=" & valid_date_subs & "&user_id=" & user_id & "&idsubscription=" & idsubscription)

                Do While WebBrowser1.ReadyState <> Windows.Forms.WebBrowserReadyState.Complete
                    Application.DoEvents()
                Loop

                Dim sResponse As String = WebBrowser1.Document.Body.OuterText

                ' These branches have no Exit Function; after the message, control falls through
                ' to the end with the result still False.
                If InStr(sResponse, "There is no Internet connection") > 0 Then
                    MsgBox("No internet connection.", MsgBoxStyle.Information, Me.Text)

                ElseIf InStr(sResponse, "Navigation to the webpage was canceled") > 0 Then
                    MsgBox("No internet connection.", MsgBoxStyle.Information, Me.Text)

                ElseIf InStr(sResponse, "This page can’t be displayed") > 0 Then
                    MsgBox("No internet connection.", MsgBoxStyle.Information, Me.Text)

                ElseIf InStr(sResponse, "no result") > 0 Then
                    MsgBox("Not Available.", MsgBoxStyle.Information, Me.Text)

                ElseIf InStr(sResponse, "Error") > 0 Then
                    ' An "Error" reply is reported to the user as an existing activation.
                    MsgBox("Already Activated", MsgBoxStyle.Information, Me.Text)

                ElseIf InStr(sResponse, "New record created successfully") > 0 Then

                Else
                    ' Any other reply is treated as activation data: it is trimmed and passed to
                    ' Validate_Activation, and a True result makes this function succeed. A reply
                    ' containing "New record created successfully" takes the empty branch above
                    ' and returns False.
                    sResponse = Trim(sResponse)
                    If Validate_Activation(Trim(sResponse)) Then
                        Activate_Computer = True
                    End If

                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Function
        End Try
    End Function
    ''' <summary>
    ''' Asks whether an activation already exists for the current computer and subscription, using
    ''' the same row, customer and subscription-id lookup as Activate_Computer. The reply is
    ''' validated the same way. On success it shows "Activation Successful." and returns True; "no
    ''' result", "Error", connection failures, an empty subscription id or an exception all return
    ''' False.
    ''' </summary>
    Private Function Check_Activate_Computer() As Boolean

        Check_Activate_Computer = False
        Try
            Dim company_name As String
            Dim client_code As String
            Dim computerid As String
            Dim installation_id As String
            Dim computer_name As String
            Dim product_code As String
            Dim user_id As String
            Dim idsubscription As String

            client_code = GetCustomerInfo("client_code")
            company_name = GetCustomerInfo("company_name")
            computerid = ""
            installation_id = ""
            product_code = ""
            computer_name = ""
            user_id = "20"

            Dim row As DataGridViewRow
            row = DataGridViewInstallation.CurrentRow
            installation_id = row.Cells("idinstallation").Value
            computerid = row.Cells("computerid").Value
            computer_name = row.Cells("computer_name").Value
            product_code = row.Cells("product_code").Value
            row = Nothing


            idsubscription = Get_Subscription_ID(client_code, company_name, product_code, valid_date_subs, valid_users)
            If idsubscription <> Nothing Then


                WebBrowser1.Navigate("http://registration.example/registration/check_activation_exist.php?computerid=" & computerid & "&idsubscription=" & idsubscription)

                Do While WebBrowser1.ReadyState <> Windows.Forms.WebBrowserReadyState.Complete
                    Application.DoEvents()
                Loop

                Dim sResponse As String = WebBrowser1.Document.Body.OuterText

                If InStr(sResponse, "There is no Internet connection") > 0 Then
                    MsgBox("No internet connection.", MsgBoxStyle.Information, Me.Text)

                ElseIf InStr(sResponse, "Navigation to the webpage was canceled") > 0 Then
                    MsgBox("No internet connection.", MsgBoxStyle.Information, Me.Text)

                ElseIf InStr(sResponse, "This page can’t be displayed") > 0 Then
                    MsgBox("No internet connection.", MsgBoxStyle.Information, Me.Text)

                ElseIf InStr(sResponse, "no result") > 0 Then
                    ' This matches the initial value; the empty "Error" branch below likewise
                    ' leaves the result False.
                    Check_Activate_Computer = False


                ElseIf InStr(sResponse, "Error") > 0 Then

                Else
                    sResponse = Trim(sResponse)
                    If Validate_Activation(Trim(sResponse)) Then
                        Check_Activate_Computer = True
                        ' Success is announced only after Validate_Activation accepts the trimmed
                        ' reply.
                        MsgBox("Activation Successful.", MsgBoxStyle.Information, Me.Text)
                    End If

                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Fetches the activation code for the current computer from the registration page and hands
    ''' the trimmed reply to Validate_Activation. It returns True for any reply that is neither a
    ''' connection failure nor "no result", whatever Validate_Activation returns. No subscription id
    ''' or valid date is needed for this request.
    ''' </summary>
    Private Function Get_Computer_Activation() As Boolean

        Get_Computer_Activation = False
        Try
            Dim company_name As String
            Dim client_code As String
            Dim computerid As String
            Dim installation_id As String
            Dim computer_name As String
            Dim product_code As String

            client_code = GetCustomerInfo("client_code")
            company_name = GetCustomerInfo("company_name")
            computerid = ""
            installation_id = ""
            product_code = ""
            computer_name = ""

            Dim row As DataGridViewRow
            row = DataGridViewInstallation.CurrentRow
            installation_id = row.Cells("idinstallation").Value
            computerid = row.Cells("computerid").Value
            computer_name = row.Cells("computer_name").Value
            product_code = row.Cells("product_code").Value
            row = Nothing

            WebBrowser1.Navigate("http://registration.example/registration/getactivationcode.php?client_code=" & client_code & "&account_name=" & company_name & "&computerid=" & computerid & "&computer_name=" & computer_name & "&product_code=" & product_code)

            Do While WebBrowser1.ReadyState <> Windows.Forms.WebBrowserReadyState.Complete
                Application.DoEvents()
            Loop

            Dim sResponse As String = WebBrowser1.Document.Body.OuterText

            If InStr(sResponse, "There is no Internet connection") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Me.Text)
                Exit Function

            ElseIf InStr(sResponse, "Navigation to the webpage was canceled") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Me.Text)
                Exit Function

            ElseIf InStr(sResponse, "This page can’t be displayed") > 0 Then
                MsgBox("No internet connection.", MsgBoxStyle.Information, Me.Text)
                Exit Function

            ElseIf InStr(sResponse, "no result") > 0 Then
                MsgBox("Not Available.", MsgBoxStyle.Information, Me.Text)
                Exit Function

            Else
                Validate_Activation(Trim(sResponse))
                Get_Computer_Activation = True
                Exit Function
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Function
        End Try
    End Function
End Class
