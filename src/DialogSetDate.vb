''' <summary>
''' Modal dialog that lets an authorized user pick a replacement working date, either a future date
''' or a date in a past period, and records the change with a reason. Load reads stored settings to
''' seed both pickers and the two allow flags, and Shown then disables whichever choice is not
''' allowed. OK runs SetDate, which validates the reason and the chosen date against gsValidDate,
''' gsSystemDate and GetForwardDate. It then writes an audit trail entry and only after that closes
''' with OK. The caller should set UserName_pass and DocNum_pass before showing the dialog and read
''' setdate_return after an OK result.
''' </summary>
Public Class DialogSetDate
    Dim pSetDate As Date
    Dim pUserName As String
    Dim pDocNum As String
    Dim audit_activity As String = "", audit_str As String = "", audit_doc_date As String = ""
    Dim audit_reference As String = ""

    Dim dSystemDate As Date
    ''' <summary>
    ''' Both flags stay False unless Load finds a stored value for them, so by default neither date
    ''' choice is allowed.
    ''' </summary>
    Dim bAllowPastPeriodDate As Boolean = False
    Dim bAllowFutureDate As Boolean = False

    ''' <summary>
    ''' Holds the default Date value until SetDate succeeds, so read it only after the dialog
    ''' returns OK.
    ''' </summary>
    Public ReadOnly Property setdate_return As Object
        Get
            Return pSetDate
        End Get
    End Property

    ''' <summary>
    ''' The user name and document number are used only to build the audit reference text, and if
    ''' never set they add nothing to that text.
    ''' </summary>
    Public WriteOnly Property UserName_pass As Object
        Set(value As Object)
            pUserName = value
        End Set
    End Property

    Public WriteOnly Property DocNum_pass As Object
        Set(value As Object)
            pDocNum = value
        End Set
    End Property


    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click
        ' The dialog stays open on any failed check so the user can correct the input.
        If SetDate() Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If

    End Sub

    Private Sub Cancel_Button_Click(sender As System.Object, e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Function SetDate() As Boolean
        Dim bStatus As Boolean
        Dim fDateTo As Date
        Dim dwdDate As Date
        Dim dFuturedDate As Date

        Try
            bStatus = False

            ' The reason is checked first, so an empty reason is reported even when the date is
            ' also invalid.
            If Trim(TextBoxReason.Text) = ("") Then
                MsgBox("Please fill-up the reason.", MsgBoxStyle.Exclamation, "Error Message")
                TextBoxReason.Focus()
                GoTo ExitSub
            End If


            If RadioButtonFutureDate.Checked = True Then
                ' Assigning the short-date string back to a Date drops the time, so the
                ' comparisons below are by day only, whereas the value stored on success is taken
                ' straight from the picker.
                dFuturedDate = FormatDateTime(DateTimePickerFutureDate.Value, DateFormat.ShortDate)
                ' Accepted future dates fall after gsSystemDate and no later than gsValidDate;
                ' with a system date of the 10th and a valid date of the 20th, the 10th is
                ' rejected and the 11th through the 20th pass.
                If dFuturedDate > gsValidDate Then
                    MsgBox("Future date must not exceed Valid Date.", vbCritical, "Future Date")
                    GoTo ExitSub
                ElseIf dFuturedDate <= gsSystemDate Then
                    MsgBox("Future date must be greater than System Date.", vbCritical, "Future Date")
                    GoTo ExitSub
                Else
                    pSetDate = DateTimePickerFutureDate.Value
                End If

            Else
                dwdDate = FormatDateTime(DateTimePickerPastPeriodDate.Value, DateFormat.ShortDate)
                fDateTo = FormatDateTime(GetForwardDate(), DateFormat.ShortDate)
                ' Checks run in this order and the first failure wins: the date must be no later
                ' than gsValidDate, strictly before gsSystemDate, and not before the forward date.
                ' With a system date of the 10th and a forward date of the 3rd, the 3rd through
                ' the 9th pass.
                If dwdDate > gsValidDate Then
                    MsgBox("PAST DATE must NOT EXCEED Valid Date (" & gsValidDate & ")", MsgBoxStyle.Information, "Past Period Date")
                    GoTo ExitSub
                ElseIf dwdDate >= gsSystemDate Then
                    MsgBox("PAST DATE must NOT EXCEED or EQUAL System Date (" & gsSystemDate & ")", MsgBoxStyle.Information, "Past Period Date")
                    GoTo ExitSub
                ElseIf dwdDate < fDateTo Then
                    MsgBox("PAST DATE must NOT BE LESS THAN Forward Date (" & fDateTo & ")", MsgBoxStyle.Information, "Past Period Date")
                    GoTo ExitSub
                Else
                    pSetDate = dwdDate

                End If

            End If

            ' The audit text is built only after a date passes, from the passed user name and
            ' document number, the chosen date and the free-text reason.
            audit_doc_date = Format(GetServerDate, "yyyy-MM-dd")
            Me.audit_reference = "AUTHORIZED BY:" & pUserName & " #" & pDocNum & " DATE TO:" & Format(pSetDate, "MMM-dd-yyyy")
            audit_activity = "CHANGE DATE"
            audit_str = audit_reference & " REASON:" & TextBoxReason.Text

            '!----------------------------- audit trail ----------------------------
            Call Add_Audit_Trail(audit_activity, "CASH COLLECTION", audit_str)

            bStatus = True

        Catch ex As Exception
            ' Any exception, including one from the audit call, leaves bStatus False so the dialog
            ' does not close.
            MsgBox(ErrorMessage(ex), vbExclamation, Text)
        End Try

ExitSub:
        Return bStatus
    End Function

    Private Sub DialogSetDate_Activated(sender As System.Object, e As System.EventArgs) Handles MyBase.Activated
        ' Runs on every activation, so focus returns to the past-period choice whenever the dialog
        ' regains focus.
        RadioButtonPastPeriodDate.Focus()
    End Sub

    Private Sub DialogSetDate_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim sString As String = Nothing

        sString = vbNullString
        sString = GetVariableValues("future_date")
        ' When no future date is stored, the server date is saved for next time and the picker
        ' keeps its designer value this time.
        If sString = vbNullString Then
            If Not SetVariableValues("future_date", GetServerDate) Then
                MsgBox("Saving variable save failed.")
            End If
        Else
            DateTimePickerFutureDate.Value = sString
        End If

        '!------------------------------------ past period date ------------------------------------
        sString = vbNullString
        sString = GetVariableValues("past_period_date")
        ' A stored past-period date also locks the picker to that date's calendar month; without
        ' one the picker keeps its full range.
        If sString <> vbNullString Then
            DateTimePickerPastPeriodDate.Value = sString
            ''-- set min and max date
            Dim dFirst As Date
            Dim dLast As Date
            Dim dTmp As Date = FormatDateTime(DateTimePickerPastPeriodDate.Value, DateFormat.ShortDate)
            dLast = Get_LastDayOfMonth(dTmp)
            dFirst = Get_FirstDayOfMonth(dTmp)
            ' Value is assigned before the limits and lies inside its own month, so narrowing the
            ' range does not clash with the current value.
            DateTimePickerPastPeriodDate.MinDate = dFirst
            DateTimePickerPastPeriodDate.MaxDate = dLast

        End If

        sString = GetVariableValues("allow_past_period")
        If sString = vbNullString Then
            ' A missing flag is saved as False and the field keeps its False default.
            If Not SetVariableValues("allow_past_period", "False") Then
                MsgBox("Project variable save failed.")
            End If
        Else
            ' The stored text is converted to Boolean, so it must read True or False; any other
            ' text throws here.
            bAllowPastPeriodDate = sString
        End If


        sString = GetVariableValues("allow_future_date")
        If sString = vbNullString Then
            If Not SetVariableValues("allow_future_date", "False") Then
                MsgBox("Project variable save failed.")
            End If
        Else
            bAllowFutureDate = sString
        End If


    End Sub

    ''' <summary>
    ''' This runs after Load has read the allow flags. If both flags are False, both radios end up
    ''' disabled with Future Date checked, and OK is disabled.
    ''' </summary>
    Private Sub DialogSetDate_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown
        ' When only one choice is allowed, the other radio and picker are disabled and the allowed
        ' one is checked.
        If bAllowFutureDate = False Then
            RadioButtonFutureDate.Enabled = False
            DateTimePickerFutureDate.Enabled = False
            RadioButtonPastPeriodDate.Checked = True
        End If

        If bAllowPastPeriodDate = False Then
            RadioButtonPastPeriodDate.Enabled = False
            DateTimePickerPastPeriodDate.Enabled = False
            RadioButtonFutureDate.Checked = True
            ' OK stays usable only when future dates are allowed.
            OK_Button.Enabled = bAllowFutureDate
        End If

    End Sub

    ''' <summary>
    ''' Each failed check asks Retry or Cancel. Retry keeps focus on the picker and moves on to the
    ''' next check, so several messages may appear. Cancel stops checking and lets focus leave,
    ''' since SetDate repeats these checks on OK.
    ''' </summary>
    Private Sub DateTimePickerPastPeriodDate_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles DateTimePickerPastPeriodDate.Validating
        Dim dPastPeriodDate As Date = FormatDateTime(DateTimePickerPastPeriodDate.Value, DateFormat.ShortDate)
        Dim fDateTo As Date = FormatDateTime(GetForwardDate(), DateFormat.ShortDate)

        If dPastPeriodDate > gsValidDate Then
            If MsgBox("PAST DATE must NOT EXCEED Valid Date (" & gsValidDate & ")", vbRetryCancel, "Past Period Date") = vbCancel Then Exit Sub
            e.Cancel = True
        End If

        If dPastPeriodDate >= gsSystemDate Then
            If MsgBox("PAST DATE must NOT EXCEED or EQUAL System Date (" & gsSystemDate & ")", vbRetryCancel, "Past Period Date") = vbCancel Then Exit Sub
            e.Cancel = True
        End If

        If dPastPeriodDate < fDateTo Then
            If MsgBox("PAST DATE must NOT BE LESS THAN Forward Date (" & fDateTo & ")", vbRetryCancel, "Past Period Date") = vbCancel Then Exit Sub
            e.Cancel = True
        End If

    End Sub

    Private Sub TextBoxReason_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextBoxReason.Validating
        If Trim(TextBoxReason.Text) = ("") Then
            ' Cancel lets focus leave with an empty reason; SetDate still refuses it when OK is
            ' pressed.
            If MsgBox("Please fill-up your reason to change date.", vbRetryCancel, "Error Message") = MsgBoxResult.Cancel Then Exit Sub
            e.Cancel = True
            TextBoxReason.Focus()
        End If
    End Sub


End Class
