' Shows a withdrawal hold-out client's photo and signature, prints the withdrawal slip, and opens
' the set-up, activation, date and help dialogs. FillDataClientImage loads the client's image row
' into myDataSetClientImage, and LoadPicture turns the first row's byte columns into pictures
' through GetImageFromByteArray. Both print buttons copy the document number and date, the first
' detail line and the total credit into a printing form. The custom slip also spells the total
' through SpellNumber, which cuts the integer part into three-digit groups for GetHundreds,
' GetTens and GetDigit. Set-up and print buttons check admin status or AddRight first, and help
' windows are found again among the MDI children by their caption.
Imports MySql.Data.MySqlClient
Imports System.ComponentModel
Imports System.IO

Partial Public Class frmTranWithdrawalHoldOut2

    ' (as in frmTranForwardBalance)
    ''' <summary>
    ''' Focus goes back to the Add button after posting.
    ''' </summary>
    Private Sub ButtonPost_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPost.Click
        PostTran()
        btnAdd.Focus()
    End Sub

    ' (as in frmBalanceEdit)
    Private Sub ButtonPrintingSetup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPrintingSetup.Click
        ' Only an admin reaches the printing set-up; for anyone else the click does nothing and
        ' shows no message.
        If Not gbAdminStatus Then Exit Sub
        Dim f As New frmPrintingSetup
        Try
            ' Any error from the dialog is swallowed, and Finally still disposes the form, so each
            ' click builds and releases a fresh set-up window.
            f.ShowDialog()
        Catch ex As Exception
        Finally
            f.Dispose()
        End Try
    End Sub

    ' (as in frmTranJournalVoucher)
    Private Sub ButtonSetDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSetDate.Click
        ' The click is refused only when both the future-date and the past-period flags are off;
        ' either flag alone lets the dialogs open.
        If bAllowFutureDate = False And bAllowPastPeriodDate = False Then
            MsgBox("Setting Date not allowed", MsgBoxStyle.Information, "Lock in Period")
            Exit Sub
        End If
        Dim myDialog As DialogSetDate
        Dim dsetdate As frmLoginSetDate
        dsetdate = New frmLoginSetDate
        myDialog = New DialogSetDate
        Try
            ' With bAllowUsersToChangeDate on, the signed-in user (gsUser) and the document number
            ' go straight to the date dialog. Otherwise frmLoginSetDate must return OK first, and
            ' its UserName_return is passed on instead, without the document number.
            If bAllowUsersToChangeDate = True Then
                myDialog.DocNum_pass = TextBoxDocNum.Text
                myDialog.UserName_pass = gsUser
                If myDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' The picker changes only when the date dialog returns OK; Cancel leaves the
                    ' document date as it was.
                    DateTimePickerDocDate.Value = myDialog.setdate_return
                End If
            Else
                If dsetdate.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    myDialog.UserName_pass = dsetdate.UserName_return
                    If myDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        DateTimePickerDocDate.Value = myDialog.setdate_return
                    End If
                Else
                    ' Exit Sub inside Try still runs Finally, so both dialogs are disposed on this
                    ' path too.
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        Finally
            dsetdate.Dispose()
            myDialog.Dispose()
        End Try
    End Sub

    ' (as in frmTranWithdrawalHoldOut)
    Private Sub FillDataClientImage()
        Try
            ' With no client set, the method returns before anything is cleared, so whatever
            ' images are shown stay on screen.
            If Client_ID = Nothing Then
                Exit Sub
            End If
            '--EMPTY
            myDataSetClientImage.Tables.Clear()

            '--PASS PARAMETERS
            myAdapterClientImage.SelectCommand.Parameters("@idclient").Value = Client_ID


            ' Tables.Clear removed the previous client's table, so this Fill creates a new
            ' "clientimage" table at index 0 instead of adding rows to the old one. LoadPicture
            ' reads Tables(0) and relies on it being this result.
            myAdapterClientImage.Fill(myDataSetClientImage, "clientimage")
            '-BIND NOW
            myBindingSourceClientImage.DataSource = myDataSetClientImage.Tables(0)

            ' LoadPicture runs only after the binding source points at the new table, and its own
            ' Try reports decoding errors separately from load errors.
            LoadPicture()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' (as in frmTranWithdrawalHoldOut)
    Private Sub F1Help()
        Try
            ' A help window already open under the MDI parent is found by its caption and brought
            ' forward, so it is not opened twice. The caption given to a new window below must
            ' match this search text exactly.
            For Each f As Form In MDIParent1.MdiChildren
                If f.Text = "How to Receive Collection" Then
                    f.BringToFront()
                    Exit Sub
                End If
            Next

            Dim fHelp As New frmHelp
            ' The page path is built from the application's start-up folder, so the help files are
            ' read from beside the executable.
            fHelp.url_wp = Application.StartupPath & "\PelleBex Quick Reference\files\HowtoReceiveCollection.html"
            fHelp.Text = "How to Receive Collection"
            fHelp.MdiParent = MDIParent1
            fHelp.Show()
            fHelp.Focus()
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        For Each f As Form In MDIParent1.MdiChildren
            If f.Text = "Collection Hot Keys" Then
                f.BringToFront()
                Exit Sub
            End If
        Next
    End Sub

    ' (as in frmTranWithdrawalHoldOut)
    Private Sub HotKeys()
        ' Same pattern as F1Help: "Collection Hot Keys" is both the search key for an open window
        ' and the caption of a new one.
        For Each f As Form In MDIParent1.MdiChildren
            If f.Text = "Collection Hot Keys" Then
                f.BringToFront()
                Exit Sub
            End If
        Next
        Dim fHelp As New frmHelp
        fHelp.url_wp = Application.StartupPath & "\PelleBex Quick Reference\files\CollectionHotKeys.html"
        fHelp.Text = "Collection Hot Keys"
        fHelp.MdiParent = MDIParent1
        fHelp.Show()
        fHelp.Focus()
        ' Focus goes to the embedded browser after the window is shown, so the page takes keyboard
        ' input at once.
        fHelp.WebBrowser1.Focus()
    End Sub

    Private Sub ToolStripButtonF1Help_Click(sender As Object, e As EventArgs) Handles ToolStripButtonF1Help.Click
        F1Help()
    End Sub

    Private Sub ToolStripButtonHotKeys_Click(sender As Object, e As EventArgs) Handles ToolStripButtonHotKeys.Click
        HotKeys()
    End Sub

    ' (as in frmTranWithdrawalHoldOut)
    Private Sub LoadPicture()

        Try

            ' Both boxes are blanked first, so a client with no stored image, or with an image
            ' that fails to decode, does not keep showing the previous client's picture.
            PictureBoxClient.Image = Nothing
            PictureBoxSignature.Image = Nothing

            ' Only the first row is read; when the query returned no rows, both pictures stay
            ' empty.
            If myDataSetClientImage.Tables(0).Rows.Count > 0 Then

                ' A NULL column is skipped. A non-NULL value is handed over as a byte array, and
                ' GetImageFromByteArray returns Nothing for data it cannot decode, which leaves
                ' the box empty.
                If Not IsDBNull(myDataSetClientImage.Tables(0).Rows(0).Item("client_image")) Then
                    PictureBoxClient.Image = GetImageFromByteArray(myDataSetClientImage.Tables(0).Rows(0).Item("client_image"))
                    ' Zoom scales the image to fit the box while keeping its proportions.
                    PictureBoxClient.SizeMode = PictureBoxSizeMode.Zoom
                End If

                If Not IsDBNull(myDataSetClientImage.Tables(0).Rows(0).Item("signature")) Then
                    PictureBoxSignature.Image = GetImageFromByteArray(myDataSetClientImage.Tables(0).Rows(0).Item("signature"))
                    PictureBoxSignature.SizeMode = PictureBoxSizeMode.Zoom
                End If


            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ' (as in frmTranWithdrawalHoldOut)
    Private Function GetImageFromByteArray(ByVal picData() As Byte) As Image
        ' A Nothing array returns Nothing at once, before any byte is indexed.
        If picData Is Nothing Then
            Return Nothing
        End If
        Dim nOff As Integer = 0
        ' When the first two bytes equal the two values checked here, nOff becomes 1 and the image
        ' is read from byte 78. Any other start is read from byte 0.
        If (picData(0) = &H15 AndAlso picData(1) = &H1C) Then
            nOff = 1
        End If

        Dim nBytesBeforeBitmapInOleObjData As Integer = IIf(nOff = 1, 78, 0)
        Dim img As Image = Nothing

        Try
            ' The stream covers picData from that offset to the end. For example, a 1,078-byte
            ' array with the checked prefix gives a 1,000-byte stream starting at index 78. The
            ' stream is not disposed, because Image.FromStream needs its stream to stay open while
            ' the image is in use.
            Dim ms As MemoryStream = New MemoryStream(picData, nBytesBeforeBitmapInOleObjData, (picData.Length - nBytesBeforeBitmapInOleObjData))
            ' Any decoding failure is swallowed and img stays Nothing, so callers get Nothing
            ' rather than an exception.
            img = Image.FromStream(ms)
        Catch
        End Try

        'RETURN
        Return img
    End Function

    ''' <summary>
    ''' A new document starts with no client: the header client, balance and pictures are cleared.
    ''' </summary>
    Private Sub Clear_Header()
        TextBoxClientCodeHead.Text = ""
        TextBoxClientNameHead.Text = ""
        LabelBalance.Text = "0.00"
        LabelAvailableBalance.Text = "0.00"
        PictureBoxClient.Image = Nothing
        PictureBoxSignature.Image = Nothing
    End Sub

    ' (as in frmTranWithdrawalHoldOut)
    Private Sub ButtonDirectPrint_Click(sender As Object, e As EventArgs) Handles ButtonDirectPrint.Click
        ' Printing needs admin status or AddRight. It also needs at least one detail line, because
        ' the slip takes the client and account from the first line.
        If gbAdminStatus = False And AddRight = False Then Exit Sub

        If dgvTranDet.Rows.Count <= 0 Then
            Exit Sub
        End If
        ' Only a posted document can be printed directly; the custom print below has no such
        ' check.
        If CheckBoxPosted.Checked = False Then
            MsgBox("Not Posted.", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        fPrintingWD.doc_num_pass = TextBoxDocNum.Text
        fPrintingWD.doc_date_pass = DateTimePickerDocDate.Text
        ' Client code and account name are joined with a space, and only the first grid line
        ' supplies them; later lines do not change the slip header.
        Dim account_name As String = dgvTranDet.Rows(0).Cells("client_code").Value & " " & dgvTranDet.Rows(0).Cells("account_name").Value
        fPrintingWD.account_name_pass = account_name

        Dim savings_account As String = ""
        ' The savings account reads as the trimmed GL code, a hyphen, then the trimmed GL name;
        ' for example "201" and " Savings " give "201-Savings".
        savings_account = Trim(dgvTranDet.Rows(0).Cells("gl4_code").Value) & "-" & Trim(dgvTranDet.Rows(0).Cells("gl4_name").Value)
        fPrintingWD.savings_account_pass = savings_account

        fPrintingWD.teller_pass = Trim(gsUserInitial)
        ' CDbl parses the displayed total, such as "1,500.00", back to 1500 under the current
        ' culture. The slip then shows it between asterisks as "*1,500.00*".
        Dim total_credit As Double = CDbl(TextBoxTotalCredit.Text)
        fPrintingWD.total_amount_pass = "*" & FormatNumber(total_credit, 2, TriState.True, TriState.True, TriState.UseDefault) & "*"

        '--idtran_pass will determine the printing layout.
        fPrintingWD.idtran_pass = IDTran

        Dim params As PRINTING_PARAMETERS
        params = New PRINTING_PARAMETERS
        ' Starting line, font size and font come from the printing set-up stored under the name
        ' "SAVINGS WITHDRAWAL".
        params = GetPrintingParameters("SAVINGS WITHDRAWAL")

        '--passing printing parameters-
        fPrintingWD.starting_line_pass = params.starting_line
        '--printing_font_size_pass
        fPrintingWD.printing_font_size_pass = params.printing_font_size
        '--printing_font_style
        fPrintingWD.printing_font_style_pass = params.printing_font
        fPrintingWD.ShowDialog()
    End Sub

    ''' <summary>
    ''' Prints the withdrawal slip: number, date, the client and savings account of the first line,
    ''' the amount withdrawn (total credit) in figures and words, the teller and the lines.
    ''' </summary>
    Private Sub ButtonPrintDocCustom_Click(sender As Object, e As EventArgs) Handles ButtonPrintDocCustom.Click
        ' Unlike direct print, this slip does not require the document to be posted.
        If gbAdminStatus = False And AddRight = False Then Exit Sub
        If dgvTranDet.Rows.Count <= 0 Then Exit Sub

        Dim total_credit As Double = 0
        ' A blank or non-numeric total falls back to 0, which prints "0.00" and spells "No Pesos
        ' Only".
        If IsNumeric(TextBoxTotalCredit.Text) Then total_credit = CDbl(TextBoxTotalCredit.Text)

        fPrintingCustomWD.doc_num_pass = TextBoxDocNum.Text
        fPrintingCustomWD.doc_date_pass = DateTimePickerDocDate.Text
        ' Appending "" turns a DBNull cell into an empty string, so a first line without client or
        ' GL values still prints.
        fPrintingCustomWD.client_code_pass = dgvTranDet.Rows(0).Cells("client_code").Value & ""
        fPrintingCustomWD.account_name_pass = dgvTranDet.Rows(0).Cells("account_name").Value & ""
        fPrintingCustomWD.savings_account_pass = Trim(dgvTranDet.Rows(0).Cells("gl4_code").Value & "") & "-" & Trim(dgvTranDet.Rows(0).Cells("gl4_name").Value & "")
        fPrintingCustomWD.total_amount_pass = FormatNumber(total_credit, 2, TriState.True, TriState.True, TriState.UseDefault)
        ' CStr gives SpellNumber the plain number; for example 1234.5 becomes "One Thousand Two
        ' Hundred Thirty Four and 50/100 Pesos".
        fPrintingCustomWD.amount_in_words_pass = SpellNumber(CStr(total_credit))
        fPrintingCustomWD.teller_pass = Trim(gsUserInitial)
        fPrintingCustomWD.explanation_pass = TextBoxExplanation.Text
        fPrintingCustomWD.idtran_pass = IDTran
        ' The grid object itself is handed to the printing form, which reads the lines from it.
        fPrintingCustomWD.dgvTrandet_pass = dgvTranDet
        fPrintingCustomWD.ShowDialog()
    End Sub

    Private Sub ButtonWithdrawalSetup_Click(sender As Object, e As EventArgs) Handles ButtonWithdrawalSetup.Click
        ' The hold-out amounts per account and client.
        If gbAdminStatus = False Then Exit Sub
        fWithdrawalSetup.ShowDialog()
    End Sub

    ''' <summary>
    ''' Activates the withdrawal hold-out licence: the key dialog decides; an already valid key
    ''' reports success without it.
    ''' </summary>
    Private Sub ButtonActivation_Click(sender As Object, e As EventArgs) Handles ButtonActivation.Click
        Dim activate As Boolean = False
        If Check_License_Key_WithdrawalHoldOut() = False Then
            Dim fKey As New frmLicensekeyWithdrawalHoldOut
            If fKey.ShowDialog = Windows.Forms.DialogResult.OK Then
                activate = True
            Else
                MsgBox("Invalid License Key.", MsgBoxStyle.Exclamation)
            End If
            ' The key form is disposed whichever button closed it.
            fKey.Dispose()
        Else
            activate = True
        End If
        If activate Then
            MsgBox("Successfully Activated. Thank you.", MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub ButtonAdminFee_Click(sender As Object, e As EventArgs) Handles ButtonAdminFee.Click
        ' The admin fee set-up of withdrawals.
        If gbAdminStatus = False Then Exit Sub
        fAdminFeeInterface.ShowDialog()
    End Sub

    Private Sub ToolStripButtonShowImages_Click(sender As Object, e As EventArgs) Handles ToolStripButtonShowImages.Click
        ' The client's picture and signature, large.
        If Client_ID = 0 Then Exit Sub
        fImageLargeDisplay.idclient_pass = Client_ID
        fImageLargeDisplay.ShowDialog()
    End Sub

    Private Sub ToolStripButtonViewSignature_Click(sender As Object, e As EventArgs) Handles ToolStripButtonViewSignature.Click
        ' The client's picture and signature, large.
        If Client_ID = 0 Then Exit Sub
        fImageLargeDisplay.idclient_pass = Client_ID
        fImageLargeDisplay.ShowDialog()
    End Sub

    ' (as in frmTranCashCollection3)
    Public Function SpellNumber(ByVal MyNumber As String) As String
        Dim Temp As String = ""
        Dim Dollars As String = ""
        Dim Cents As String = ""
        Dim DecimalPlace As Integer
        Dim intCount As Integer
        ' Place holds the scale word for each three-digit group. Index 1 (units) is left unset and
        ' adds nothing when concatenated; 2 is Thousand, and so on up to 5, Trillion.
        Dim Place(9) As String
        Place(2) = " Thousand "
        Place(3) = " Million "
        Place(4) = " Billion "
        Place(5) = " Trillion "

        ' Str always writes the decimal point as a period and puts a leading space before a
        ' positive number; Trim removes that space. InStr then finds the decimal point.
        MyNumber = Trim(Str(MyNumber))
        DecimalPlace = InStr(MyNumber, ".")

        If DecimalPlace > 0 Then
            ' Cents keep the first two digits after the point, padded with zeros: "5" becomes "50"
            ' and "125" becomes "12". The integer part keeps what comes before the point.
            Cents = Microsoft.VisualBasic.Left(Mid(MyNumber, DecimalPlace + 1) & "00", 2)
            MyNumber = Trim(Microsoft.VisualBasic.Left(MyNumber, DecimalPlace - 1))
        End If

        intCount = 1
        ' Groups are taken from the right, three digits at a time, and each is put in front of
        ' Dollars with its scale word. For 1234.5, "234" gives "Two Hundred Thirty Four", then "1"
        ' gives "One" plus " Thousand ", so Dollars becomes "One Thousand Two Hundred Thirty
        ' Four".
        Do While MyNumber <> ""
            Temp = GetHundreds(Microsoft.VisualBasic.Right(MyNumber, 3))
            ' An all-zero group gives no text, so its scale word is skipped as well: 1000000
            ' spells only "One Million ".
            If Temp <> "" Then Dollars = Temp & Place(intCount) & Dollars
            If Len(MyNumber) > 3 Then
                MyNumber = Microsoft.VisualBasic.Left(MyNumber, Len(MyNumber) - 3)
            Else
                MyNumber = ""
            End If
            intCount = intCount + 1
        Loop

        Select Case Dollars
            ' When nothing was spelled, as for 0 or 0.75, the text starts with "No".
            Case "" : Dollars = "No"
            Case "One" : Dollars = "One"
        End Select

        Select Case Cents
            ' With no decimal point there are no cents and the suffix is " Pesos Only". Otherwise
            ' the two digits appear as a fraction, for example " and 50/100 Pesos".
            Case "" : Cents = " Pesos Only"
            Case "One" : Cents = " and One Cent Pesos"
            Case Else : Cents = " and " & Cents & "/100 Pesos"
        End Select

        ' and concatenate the Dollars and Cents parts.

        SpellNumber = Dollars + Cents
        Return SpellNumber

    End Function

    ' (as in frmTranCashCollection3)
    Public Function GetHundreds(ByVal MyNumber As String) As String
        Dim Result As String = ""
        ' A group worth zero returns an empty string, which SpellNumber uses to skip the scale
        ' word.
        If Val(MyNumber) = 0 Then Return ""
        ' Left-padding to three characters fixes the positions, for example "7" becomes "007" and
        ' "45" becomes "045".
        MyNumber = Microsoft.VisualBasic.Right("000" & MyNumber, 3)
        ' Convert the hundreds place.
        If Mid(MyNumber, 1, 1) <> "0" Then
            Result = GetDigit(Mid(MyNumber, 1, 1)) & " Hundred "
        End If

        ' Convert the tens and ones place.
        If Mid(MyNumber, 2, 1) <> "0" Then
            ' A nonzero tens digit sends the last two characters to GetTens. Otherwise only the
            ' units digit is spelled, so "105" reads "One Hundred Five".
            Result = Result & GetTens(Mid(MyNumber, 2))
        Else
            Result = Result & GetDigit(Mid(MyNumber, 3))
        End If
        GetHundreds = Result
    End Function

    ' (as in frmTranCashCollection3)
    Public Function GetTens(ByVal TensText As String) As String
        Dim Result As String = "" ' Null out the temporary function value.
        ' A leading 1 maps the whole pair to a word from Ten to Nineteen, with no trailing space;
        ' for example "13" gives "Thirteen".
        If Val(Microsoft.VisualBasic.Left(TensText, 1)) = 1 Then

            Select Case Val(TensText)
                Case 10 : Result = "Ten"
                Case 11 : Result = "Eleven"
                Case 12 : Result = "Twelve"
                Case 13 : Result = "Thirteen"
                Case 14 : Result = "Fourteen"
                Case 15 : Result = "Fifteen"
                Case 16 : Result = "Sixteen"
                Case 17 : Result = "Seventeen"
                Case 18 : Result = "Eighteen"
                Case 19 : Result = "Nineteen"
            End Select
        Else ' If the value is between 20 and 99...
            ' For 20 to 99, the tens word carries a trailing space and the units word follows. So
            ' "47" gives "Forty Seven", and "40" gives "Forty " because GetDigit returns nothing
            ' for 0.
            Select Case Val(Microsoft.VisualBasic.Left(TensText, 1))
                Case 2 : Result = "Twenty "
                Case 3 : Result = "Thirty "
                Case 4 : Result = "Forty "
                Case 5 : Result = "Fifty "
                Case 6 : Result = "Sixty "
                Case 7 : Result = "Seventy "
                Case 8 : Result = "Eighty "
                Case 9 : Result = "Ninety "
            End Select
            Result = Result & GetDigit(Microsoft.VisualBasic.Right(TensText, 1))
        End If
        GetTens = Result
    End Function

    ' (as in frmTranCashCollection3)
    Public Function GetDigit(ByVal Digit As String) As String
        ' Val turns the character into a number; digits 1 to 9 map to words, while 0, an empty
        ' string or anything else gives an empty string.
        Select Case Val(Digit)
            Case 1 : GetDigit = "One"
            Case 2 : GetDigit = "Two"
            Case 3 : GetDigit = "Three"
            Case 4 : GetDigit = "Four"
            Case 5 : GetDigit = "Five"
            Case 6 : GetDigit = "Six"
            Case 7 : GetDigit = "Seven"
            Case 8 : GetDigit = "Eight"
            Case 9 : GetDigit = "Nine"
            Case Else : GetDigit = ""
        End Select
    End Function

End Class
