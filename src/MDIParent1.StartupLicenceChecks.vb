' Runs the main form's startup sequence. It reads the Windows install date through WMI and pairs
' it with the machine name to get a computer ID. It records the installation, then fetches licence
' strings whose first three characters hold a user count and whose remainder holds a validity
' date. Those values feed a concurrency check and a user-limit check, after which menu items are
' enabled by login and admin flag, the status bar is filled, and items switched off in the menu
' options are hidden. State is shared through module-level globals such as gsUserLogin,
' gbAdminStatus and gsValidDate, so the login step must have set them before either routine runs.
Imports Microsoft.Reporting.WinForms
Imports MySql.Data.MySqlClient
Imports System.Threading.Thread
Imports System.Net.Mail
Imports System.Management

Partial Public Class MDIParent1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Startup routine that also reads a second licence for the member ledger product and publishes
    ''' the computer name and ID to globals. The steps run in a fixed order: machine identity,
    ''' installation records, licence dates, seat checks, menu enabling by role, status bar, then
    ''' hiding by menu options. Enabled is only ever set to True here, so any item not named in the
    ''' chosen branch keeps whatever state it had before the call.
    ''' </summary>
    Private Sub SetMenu_4380()

        Dim CustomerCode As String
        Dim ComputerName As String
        Dim ComputerID As String
        ' Receives the OS install date and stays at DateTime's default value if the WMI query
        ' returns no rows.
        Dim loValid As DateTime
        Dim siInfo As ManagementObject
        Dim sDateInstall As String
        Dim lnNumUsers As Integer
        Dim lnNumInstance As Integer
        Dim lsValidDate_MemberLedger As String
        Dim lsDateValid As String
        Dim lnLimitNumberOfUsers As Integer

        Try

            StatusInitial.Text = "Preparing system..."

            ' Win32_OperatingSystem normally yields one instance; if several came back, the loop
            ' would keep the install date of the last one.
            Dim SysInfoSearch As New ManagementObjectSearcher("SELECT * FROM Win32_OperatingSystem")

            For Each siInfo In SysInfoSearch.Get
                ' InstallDate arrives as a WMI (DMTF) datetime string, so
                ' ManagementDateTimeConverter is needed to turn it into a DateTime before it is
                ' passed on.
                loValid = ManagementDateTimeConverter.ToDateTime(siInfo("InstallDate"))
            Next

            ' The customer code feeds both licence lookups below, and the company name goes to a
            ' global that the status bar shows later.
            CustomerCode = GetCustomerInfo("client_code")
            gsCompanyName = GetCustomerInfo("company_name")

            ComputerName = Environment.MachineName.ToString()
            ' GetComputerID takes both the machine name and the install date read above, so the
            ' WMI query has to finish before this call.
            ComputerID = GetComputerID(ComputerName, loValid)
            ' The name and ID are stored in globals before the installation tables are updated, so
            ' they are available to code elsewhere even if a later step throws.
            gsComputerName = ComputerName
            gsComputerID = ComputerID

            ' Installation rows for the main product and then for the member ledger product are
            ' written, using the same ID and name, before their valid dates are read.
            UpdateInstallationTable(ComputerID, ComputerName)

            '=================================================================================================
            'ValidDate
            UpdateInstallationTable_MemberLedger(ComputerID, ComputerName)

            lsValidDate_MemberLedger = Nothing
            ' The member ledger licence string follows the same layout as the main one, but only
            ' its date part is used here and the leading three characters are discarded.
            lsValidDate_MemberLedger = GetValidDate(CustomerCode, gsProductCode_MemberLedger, ComputerID, ComputerName)
            ' In Visual Basic, comparing a String with Nothing through <> treats Nothing as an
            ' empty string. A missing result and an empty result both skip the block and leave
            ' gsValidDate_MemberLedger unchanged.
            If lsValidDate_MemberLedger <> Nothing Then
                ' Substring(3) throws if the string has fewer than three characters; the exception
                ' goes to the Catch below and ends the whole routine after showing its message.
                sDateInstall = lsValidDate_MemberLedger.Substring(3)
                If IsDate(sDateInstall) = True Then
                    ' A remainder that is not a date is ignored, so the global keeps its earlier
                    ' value instead of taking the text.
                    gsValidDate_MemberLedger = sDateInstall
                End If
            End If

            '=================================================================================================
            lsDateValid = GetValidDate(CustomerCode, gsProductCode, ComputerID, ComputerName)

            ' One seat is the default limit when the licence string comes back empty.
            lnLimitNumberOfUsers = 1
            ' A non-empty string has a three-character user count followed by the date. For
            ' example, "005" followed by a date string gives a limit of 5, with the date as the
            ' remainder. A non-numeric prefix makes CDbl throw and drops into the Catch. When the
            ' string is empty the limit stays at 1 and gsValidDate is not touched.
            If lsDateValid = "" Then
                'return unlimited
                'reset
            Else
                '3 positions - number of users
                lnLimitNumberOfUsers = CDbl(Strings.Left(lsDateValid, 3))

                '10 positions - date
                sDateInstall = lsDateValid.Substring(3)

                'check if date
                If IsDate(sDateInstall) = True Then
                    ' Only a value that IsDate accepts replaces gsValidDate, which the status bar
                    ' reads later through its marker cases.
                    gsValidDate = sDateInstall
                End If
            End If

            'Check concurrency
            lnNumUsers = GetNumberUser()
            ' These are two separate counts, active users and user instances, and the instance
            ' count is tested first.
            lnNumInstance = GetUsersInstance()

            ' An instance count above one ends the program regardless of login and takes priority
            ' over the seat-limit test.
            If lnNumInstance > 1 Then
                MsgBox("User concurrency violation. " & vbCrLf & "Program will terminate.",
                    MsgBoxStyle.Information, Me.Text)

                System.Windows.Forms.Application.Exit()
            ElseIf lnNumUsers > lnLimitNumberOfUsers Then
                'check is only admin, citrussystem

                If gsUserLogin = "admin" Or gsUserLogin = "citrussystem" Then
                    'okay, continue
                Else
                    ' Reached only when active users exceed the licensed limit and the login is
                    ' not one of the two built-in accounts, which may run past the limit.
                    MsgBox("User limit exceeded." & vbCrLf & "Program will terminate.",
                        MsgBoxStyle.Information, Me.Text)

                    ' Application.Exit signals the message loops to close and then returns.
                    ' Execution carries on into the menu setup below until the forms shut.
                    Application.Exit()

                End If

            End If

            ' Three mutually exclusive role branches follow. The two built-in logins are tested
            ' before gbAdminStatus, so they never reach the admin list even when the flag is set.
            With Me

                If gsUserLogin = "admin" Or gsUserLogin = "citrussystem" Then
                    .UsersToolStripMenuItem.Enabled = True
                    .ProjectsToolStripMenuItem.Enabled = True

                    .RestoreDataToolStripMenuItem.Enabled = True
                    .CreateImageTableToolStripMenuItem.Enabled = True
                    .BackupDataToolStripMenuItem.Enabled = True
                    .DatabaseToolStripMenuItem.Enabled = True

                    .UserLogListToolStripMenuItem.Enabled = True
                    .AuditTrailToolStripMenuItem.Enabled = True

                    .MenuOptionsToolStripMenuItem.Enabled = True

                    .RegistrationToolStripMenuItem.Enabled = True

                    ' After the administration menus are enabled, the rest of these logins' access
                    ' is left to SetPrivilegeUser.
                    SetPrivilegeUser()

                ElseIf gbAdminStatus = True Then
                    ' Admin users get the operational menus: transactions, loan variants,
                    ' journals, reports, setup items and interest computations.
                    .ChartOfAccountsToolStripMenuItem.Enabled = True

                    .ClientsToolStripMenuItem.Enabled = True
                    .LoanApplicationToolStripMenuItem.Enabled = True
                    .LoanApplication2ToolStripMenuItem.Enabled = True
                    .LoanApplicationCMDMToolStripMenuItem.Enabled = True
                    .AccountRegisterToolStripMenuItem.Enabled = True
                    .CashCollectionToolStripMenuItem.Enabled = True
                    .ForwardBalanceLoanToolStripMenuItem.Enabled = True
                    .DocumentIssuanceToolStripMenuItem.Enabled = True
                    .JournalToolStripMenuItem.Enabled = True
                    .WithdrawalToolStripMenuItem.Enabled = True
                    .CashDisbursementCheckToolStripMenuItem.Enabled = True
                    .CashDisbursementCashToolStripMenuItem.Enabled = True
                    .ZALVATIAToolStripMenuItem.Enabled = True
                    .PurchaseJournalToolStripMenuItem.Enabled = True
                    .SalesJournalToolStripMenuItem.Enabled = True

                    .LoanApplicationRestructureToolStripMenuItem.Enabled = True
                    .LoanApplicationCMDMToolStripMenuItem.Enabled = True
                    .LoanApplicationHousingToolStripMenuItem.Enabled = True
                    .LoanApplicationModifiedToolStripMenuItem.Enabled = True
                    .LoanApplicationCarToolStripMenuItem.Enabled = True
                    .LoanApplicationWithBenefitsToolStripMenuItem.Enabled = True
                    .LoanClosingStatusToolStripMenuItem.Enabled = True
                    .LoanReleasedStatusToolStripMenuItem.Enabled = True
                    LoanApplicationWithShareToolStripMenuItem.Enabled = True

                    .BatchPaymentPDCToolStripMenuItem.Enabled = True

                    .BankReconToolStripMenuItem.Enabled = True
                    .SavingsInterestTransToolStripMenuItem.Enabled = True

                    .CollectionListToolStripMenuItem.Enabled = True

                    .VerificationToolStripMenuItem.Enabled = True
                    .CashReceiptJournalToolStripMenuItem1.Enabled = True
                    .CashDisbursementJournalToolStripMenuItem1.Enabled = True
                    .GeneralJournalToolStripMenuItem2.Enabled = True
                    .GeneralLedgerToolStripMenuItem1.Enabled = True

                    .FinancialsToolStripMenuItem.Enabled = True
                    .LoansToolStripMenuItem.Enabled = True
                    .CreditAccountsToolStripMenuItem.Enabled = True
                    .ColumnInterfaceSummarizedToolStripMenuItem.Enabled = True
                    .ColumnInterfaceToolStripMenuItem.Enabled = True
                    .MembersListToolStripMenuItem.Enabled = True

                    .OthersToolStripMenuItem.Enabled = True
                    .AuditTrailToolStripMenuItem.Enabled = True
                    .PurchaseJournalToolStripMenuItem1.Enabled = True
                    .SalesJournalBookToolStripMenuItem.Enabled = True
                    .BIRRequirementsToolStripMenuItem.Enabled = True

                    .MemberLedgerPrintingToolStripMenuItem.Enabled = True
                    .DailyCashPositionToolStripMenuItem1.Enabled = True
                    .DailySavingsDepositToolStripMenuItem.Enabled = True
                    .FiscalYearToolStripMenuItem.Enabled = True
                    .LoanSetupToolStripMenuItem.Enabled = True
                    .CheckIssuanceToolStripMenuItem1.Enabled = True
                    .LoanChargesToolStripMenuItem1.Enabled = True
                    .PrintingSetupToolStripMenuItem1.Enabled = True
                    .ShareCapitalSetupToolStripMenuItem.Enabled = True
                    .WitdrawalSetupToolStripMenuItem.Enabled = True
                    .AccountSetupToolStripMenuItem.Enabled = True
                    .SavingsDepositSetupToolStripMenuItem.Enabled = True
                    .TimeDepositSetupToolStripMenuItem.Enabled = True
                    .MenuOptionsToolStripMenuItem.Enabled = True
                    .CustomPrintingToolStripMenuItem.Enabled = True
                    .DebitAccountSetupToolStripMenuItem.Enabled = True
                    .UserLogListToolStripMenuItem.Enabled = True
                    .ImportToTransaction2ToolStripMenuItem.Enabled = True
                    .SelectProjectToolStripMenuItem.Enabled = True
                    .TransactionCheckToolStripMenuItem.Enabled = True
                    .RegistrationToolStripMenuItem.Enabled = True
                    .ComputationToolStripMenuItem.Enabled = True
                    .SavingsInterestToolStripMenuItem.Enabled = True
                    .SavingsInterest2ToolStripMenuItem.Enabled = True
                    .SavingsInterest3ToolStripMenuItem.Enabled = True
                    .SavingsInterestAccruedToolStripMenuItem.Enabled = True

                    .DividendToolStripMenuItem.Enabled = True
                    ' Subscription plan "B" keeps this item from being enabled; Check_MenuOptions
                    ' may also hide it further down.
                    If gsSubscription_Plan <> "B" Then
                        .DamayanDistributionToolStripMenuItem.Enabled = True
                    End If

                    .EventsToolsStripMenu.Enabled = True
                Else
                    ' Non-admin users get their menu rights from UserAccess, and the "data" login
                    ' also gets the data analysis item.
                    UserAccess()
                    If gsUserLogin = "data" Then
                        .DataAnalysisToolStripMenuItem.Enabled = True
                    End If
                End If
                ' Logout, password change and project selection are enabled for every role.
                .LogoutToolStripMenuItem.Enabled = True
                .ChangePasswordToolStripMenuItem.Enabled = True

                .SelectProjectToolStripMenuItem.Enabled = True

                ' The server label turns red when gbInitial_Mode is False and black otherwise, and
                ' then shows the configured server name.
                If gbInitial_Mode = False Then
                    .StatusServer.ForeColor = Color.Red
                Else
                    .StatusServer.ForeColor = Color.Black
                End If

                .StatusServer.Text = My.Settings.Server

                .StatusCompany.Text = gsCompanyName
                .StatusProject.Text = "Project: " & gsProjectName
                .StatusUserName.Text = gsUser

                ' Two fixed values of gsValidDate act as markers, one shown as "Unlimited" and one
                ' as "UNREGISTERED". Any other value goes through Format with a month-abbreviation
                ' pattern.
                Select Case gsValidDate
                    Case "2050-12-31"
                        StatusValidDate.Text = "Unlimited"
                    Case "0001-01-01"
                        StatusValidDate.Text = "UNREGISTERED"

                    Case Else
                        StatusValidDate.Text = Format(gsValidDate, "MMM-dd-yyyy")
                End Select

                ' The status bar shows the active-user count here rather than the licensed limit.
                StatusUserNumber.Text = CStr(lnNumUsers)

                'Special Menu Option
                If Check_MenuOptions("Loan Application") = False Then
                    ' Visible is separate from Enabled, so an item switched off in the menu
                    ' options stays hidden whatever the role branch above enabled. Nothing in this
                    ' block makes an item visible again.
                    LoanApplicationToolStripMenuItem.Visible = False
                End If

                If Check_MenuOptions("Loan Application - DM/CM") = False Then
                    LoanApplicationCMDMToolStripMenuItem.Visible = False
                End If

                If Check_MenuOptions("Loan Application - Restructure") = False Then
                    LoanApplicationRestructureToolStripMenuItem.Visible = False
                End If

                If Check_MenuOptions("Loan Application - 2") = False Then
                    LoanApplication2ToolStripMenuItem.Visible = False
                End If

                If Check_MenuOptions("Account Verification") = False Then
                    AccountVerificationToolStripMenuItem.Visible = False
                End If

                If Check_MenuOptions("Account Verification - 2") = False Then
                    AccountVerificationDesign2ToolStripMenuItem.Visible = False
                End If

                If Check_MenuOptions("Account Verification - 3") = False Then
                    AccountVerification3ToolStripMenuItem.Visible = False
                End If

                If Check_MenuOptions("Savings Interest") = False Then
                    SavingsInterestToolStripMenuItem.Visible = False
                End If

                If Check_MenuOptions("Savings Interest Accrued") = False Then
                    SavingsInterestAccruedToolStripMenuItem.Visible = False
                End If

                If Check_MenuOptions("Damayan Computation") = False Then
                    DamayanDistributionToolStripMenuItem.Visible = False
                End If

                If Check_MenuOptions("Cash Collection") = False Then
                    CashCollectionToolStripMenuItem.Visible = False
                End If

                If Check_MenuOptions("Savings Interest - 3") = False Then
                    SavingsInterest3ToolStripMenuItem.Visible = False
                End If

                If Check_MenuOptions("Batch PDC Payment") = False Then
                    BatchPaymentPDCToolStripMenuItem.Visible = False
                End If

                If Check_MenuOptions("Events") = False Then
                    EventsToolsStripMenu.Visible = False
                End If

                If Check_MenuOptions("Loan Application - Housing") = False Then
                    LoanApplicationHousingToolStripMenuItem.Visible = False
                End If

                If Check_MenuOptions("Loan Application - Modified Diminishing") = False Then
                    LoanApplicationModifiedToolStripMenuItem.Visible = False
                End If

                If Check_MenuOptions("Loan Application - With Benefits Deduction") = False Then
                    LoanApplicationWithBenefitsToolStripMenuItem.Visible = False
                End If

                If Check_MenuOptions("Loan Application - Car") = False Then
                    LoanApplicationCarToolStripMenuItem.Visible = False
                End If

                If Check_MenuOptions("Loan Application - With Share") = False Then
                    LoanApplicationWithShareToolStripMenuItem.Visible = False
                End If

                ' Reached only when no step threw; otherwise the label keeps its "Preparing
                ' system..." text.
                StatusInitial.Text = "Ready"

            End With

        Catch ex As Exception
            ' Any failure in the sequence, whether licence parsing, the WMI query or one of the
            ' calls above, skips the remaining steps and only shows the message. The form stays
            ' open with whatever menus were already set.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Startup routine that handles only the main product licence. It first loads the default
    ''' project from settings and registers a customer code when none is stored, and it does not
    ''' publish the computer name or ID to globals. The seat limit here stops every login that
    ''' exceeds it, with no exemption for the built-in accounts. Admin users get the administration
    ''' items only when they are also one of the two built-in logins.
    ''' </summary>
    Private Sub SetMenu_ORIG()

        Dim CustomerCode As String
        Dim ComputerName As String
        Dim ComputerID As String
        Dim loValid As DateTime
        Dim siInfo As ManagementObject

        Dim sDateInstall As String

        Dim lnNumUsers As Integer
        Dim lnNumInstance As Integer

        Dim lsDateValid As String

        Dim lnLimitNumberOfUsers As Integer

        Try

            ' The project comes from the saved ProjectID setting, and its name is looked up here
            ' so the status bar can show it later.
            ProjectID = My.Settings.ProjectID 'Default Project
            gsProjectName = GetProjectName(ProjectID)

            Dim SysInfoSearch As New ManagementObjectSearcher("SELECT * FROM Win32_OperatingSystem")

            For Each siInfo In SysInfoSearch.Get
                loValid = ManagementDateTimeConverter.ToDateTime(siInfo("InstallDate"))
            Next

            CustomerCode = GetCustomerInfo("client_code")
            ' An empty customer code triggers SetCustomerCode, whose result is used for the
            ' licence lookup. The company name is read only when a code already existed, so
            ' otherwise it stays as it was.
            If CustomerCode = "" Then
                CustomerCode = SetCustomerCode()
            Else
                gsCompanyName = GetCustomerInfo("company_name")
            End If

            ComputerName = Environment.MachineName.ToString()
            ComputerID = GetComputerID(ComputerName, loValid)
            ' Only the main product installation is recorded in this routine.
            UpdateInstallationTable(ComputerID, ComputerName)

            lsDateValid = GetValidDate(CustomerCode, gsProductCode, ComputerID, ComputerName)

            ' Parsing matches the other routine: one seat by default, a three-character count, and
            ' the remainder as the date. Strings that are too short or not numeric end in the
            ' Catch.
            lnLimitNumberOfUsers = 1
            If lsDateValid = "" Then
                'return unlimited
                'reset
            Else
                '3 positions - number of users
                lnLimitNumberOfUsers = CDbl(Strings.Left(lsDateValid, 3))

                '10 positions - date
                sDateInstall = lsDateValid.Substring(3)

                'check if date
                If IsDate(sDateInstall) = True Then
                    gsValidDate = sDateInstall
                End If
            End If

            'Check concurrency
            lnNumUsers = GetNumberUser()
            lnNumInstance = GetUsersInstance()

            ' The instance check comes first here as well, and ends the program for any login.
            If lnNumInstance > 1 Then
                MsgBox("User concurrency violation. " & vbCrLf & "Program will terminate.",
                       MsgBoxStyle.Information, Me.Text)

                System.Windows.Forms.Application.Exit()
            ElseIf lnNumUsers > lnLimitNumberOfUsers Then
                ' No login is exempt from the seat limit in this routine.
                MsgBox("User limit exceeded." & vbCrLf & "Program will terminate.",
                       MsgBoxStyle.Information, Me.Text)

                Application.Exit()
            End If

            With Me

                ' The admin flag drives the whole branch. Within it, the two built-in logins also
                ' unlock the user, project, restore, image table and database items.
                If gbAdminStatus = True Then
                    .ChartOfAccountsToolStripMenuItem.Enabled = True

                    .ClientsToolStripMenuItem.Enabled = True
                    .LoanApplicationToolStripMenuItem.Enabled = True
                    .LoanApplication2ToolStripMenuItem.Enabled = True
                    .LoanApplicationCMDMToolStripMenuItem.Enabled = True
                    .AccountRegisterToolStripMenuItem.Enabled = True
                    .CashCollectionToolStripMenuItem.Enabled = True
                    .ForwardBalanceLoanToolStripMenuItem.Enabled = True
                    .DocumentIssuanceToolStripMenuItem.Enabled = True
                    .JournalToolStripMenuItem.Enabled = True
                    .WithdrawalToolStripMenuItem.Enabled = True
                    .CashDisbursementCheckToolStripMenuItem.Enabled = True
                    .CashDisbursementCashToolStripMenuItem.Enabled = True
                    .ZALVATIAToolStripMenuItem.Enabled = True

                    .LoanApplicationRestructureToolStripMenuItem.Enabled = True
                    .LoanApplicationCMDMToolStripMenuItem.Enabled = True
                    .LoanApplicationHousingToolStripMenuItem.Enabled = True
                    .LoanApplicationModifiedToolStripMenuItem.Enabled = True
                    .LoanApplicationCarToolStripMenuItem.Enabled = True
                    .LoanApplicationWithBenefitsToolStripMenuItem.Enabled = True

                    .BatchPaymentPDCToolStripMenuItem.Enabled = True

                    .BankReconToolStripMenuItem.Enabled = True
                    .SavingsInterestTransToolStripMenuItem.Enabled = True
                    .VerificationToolStripMenuItem.Enabled = True
                    .CashReceiptJournalToolStripMenuItem1.Enabled = True
                    .CashDisbursementJournalToolStripMenuItem1.Enabled = True
                    .GeneralJournalToolStripMenuItem2.Enabled = True
                    .GeneralLedgerToolStripMenuItem1.Enabled = True

                    .FinancialsToolStripMenuItem.Enabled = True
                    .LoansToolStripMenuItem.Enabled = True
                    .CreditAccountsToolStripMenuItem.Enabled = True
                    .ColumnInterfaceSummarizedToolStripMenuItem.Enabled = True
                    .ColumnInterfaceToolStripMenuItem.Enabled = True
                    .MembersListToolStripMenuItem.Enabled = True

                    .OthersToolStripMenuItem.Enabled = True
                    .AuditTrailToolStripMenuItem.Enabled = True

                    If gsUserLogin = "admin" Or gsUserLogin = "citrussystem" Then
                        .UsersToolStripMenuItem.Enabled = True
                        .ProjectsToolStripMenuItem.Enabled = True
                    End If

                    .FiscalYearToolStripMenuItem.Enabled = True
                    .LoanSetupToolStripMenuItem.Enabled = True
                    .CheckIssuanceToolStripMenuItem1.Enabled = True
                    .LoanChargesToolStripMenuItem1.Enabled = True
                    .PrintingSetupToolStripMenuItem1.Enabled = True
                    .ShareCapitalSetupToolStripMenuItem.Enabled = True
                    .WitdrawalSetupToolStripMenuItem.Enabled = True
                    .AccountSetupToolStripMenuItem.Enabled = True
                    .SavingsDepositSetupToolStripMenuItem.Enabled = True
                    .TimeDepositSetupToolStripMenuItem.Enabled = True
                    .MenuOptionsToolStripMenuItem.Enabled = True
                    .CustomPrintingToolStripMenuItem.Enabled = True
                    .DebitAccountSetupToolStripMenuItem.Enabled = True
                    .UserLogListToolStripMenuItem.Enabled = True

                    If gsUserLogin = "admin" Or gsUserLogin = "citrussystem" Then
                        .RestoreDataToolStripMenuItem.Enabled = True
                        .CreateImageTableToolStripMenuItem.Enabled = True

                        .DatabaseToolStripMenuItem.Enabled = True

                    End If
                    ' Backup stays available to every admin user, while restore, image table and
                    ' database need a built-in login.
                    .BackupDataToolStripMenuItem.Enabled = True
                    .SelectProjectToolStripMenuItem.Enabled = True
                    .TransactionCheckToolStripMenuItem.Enabled = True
                    .RegistrationToolStripMenuItem.Enabled = True
                    .ComputationToolStripMenuItem.Enabled = True
                    .EventsToolsStripMenu.Enabled = True

                Else
                    ' UserAccess sets menu rights for users without the admin flag.
                    UserAccess()
                End If
                .LogoutToolStripMenuItem.Enabled = True
                .ChangePasswordToolStripMenuItem.Enabled = True

                .SelectProjectToolStripMenuItem.Enabled = True

                If gbInitial_Mode = False Then
                    .StatusServer.ForeColor = Color.Red
                Else
                    .StatusServer.ForeColor = Color.Black
                End If

                .StatusServer.Text = My.Settings.Server

                .StatusCompany.Text = gsCompanyName
                .StatusProject.Text = gsProjectName
                .StatusUserName.Text = gsUser

                ' These are the same two marker values for unlimited and unregistered as in the
                ' other routine; any other value is formatted.
                Select Case gsValidDate
                    Case "2050-12-31"
                        StatusValidDate.Text = "Unlimited"
                    Case "0001-01-01"
                        StatusValidDate.Text = "UNREGISTERED"

                    Case Else
                        StatusValidDate.Text = Format(gsValidDate, "MMM-dd-yyyy")
                End Select

                ' This routine shows the licensed limit here rather than the live user count.
                StatusUserNumber.Text = CStr(lnLimitNumberOfUsers)

                'Special Menu Option
                If Check_MenuOptions("Loan Application") = False Then
                    ' The hiding rule is the same as above, but "Loan Application - With Share" is
                    ' not checked in this routine.
                    LoanApplicationToolStripMenuItem.Visible = False
                End If

                If Check_MenuOptions("Loan Application - DM/CM") = False Then
                    LoanApplicationCMDMToolStripMenuItem.Visible = False
                End If

                If Check_MenuOptions("Loan Application - Restructure") = False Then
                    LoanApplicationRestructureToolStripMenuItem.Visible = False
                End If

                If Check_MenuOptions("Loan Application - 2") = False Then
                    LoanApplication2ToolStripMenuItem.Visible = False
                End If

                If Check_MenuOptions("Account Verification") = False Then
                    AccountVerificationToolStripMenuItem.Visible = False
                End If

                If Check_MenuOptions("Account Verification - 2") = False Then
                    AccountVerificationDesign2ToolStripMenuItem.Visible = False
                End If

                If Check_MenuOptions("Account Verification - 3") = False Then
                    AccountVerification3ToolStripMenuItem.Visible = False
                End If

                If Check_MenuOptions("Savings Interest") = False Then
                    SavingsInterestToolStripMenuItem.Visible = False
                End If

                If Check_MenuOptions("Savings Interest Accrued") = False Then
                    SavingsInterestAccruedToolStripMenuItem.Visible = False
                End If

                If Check_MenuOptions("Damayan Computation") = False Then
                    DamayanDistributionToolStripMenuItem.Visible = False
                End If

                If Check_MenuOptions("Cash Collection") = False Then
                    CashCollectionToolStripMenuItem.Visible = False
                End If

                If Check_MenuOptions("Savings Interest - 3") = False Then
                    SavingsInterest3ToolStripMenuItem.Visible = False
                End If

                If Check_MenuOptions("Batch PDC Payment") = False Then
                    BatchPaymentPDCToolStripMenuItem.Visible = False
                End If

                If Check_MenuOptions("Events") = False Then
                    EventsToolsStripMenu.Visible = False
                End If

                If Check_MenuOptions("Loan Application - Housing") = False Then
                    LoanApplicationHousingToolStripMenuItem.Visible = False
                End If

                If Check_MenuOptions("Loan Application - Modified Diminishing") = False Then
                    LoanApplicationModifiedToolStripMenuItem.Visible = False
                End If

                If Check_MenuOptions("Loan Application - With Benefits Deduction") = False Then
                    LoanApplicationWithBenefitsToolStripMenuItem.Visible = False
                End If

                If Check_MenuOptions("Loan Application - Car") = False Then
                    LoanApplicationCarToolStripMenuItem.Visible = False
                End If

            End With

        Catch ex As Exception
            ' As above, any exception skips the rest of the setup and only shows its message.
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
