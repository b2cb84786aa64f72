''' <summary>
''' Menu handlers of Tools (backup, restore, checks, import, data extractor, utility) and of the
''' Database menu: each Database Update item runs its routine of ModuleDatabaseUpdates.
''' </summary>
Partial Public Class MDIParent1

    ''' <summary>
    ''' Brings an open child with the caption to the front, else opens a new form of type T.
    ''' </summary>
    Private Sub ShowToolsChild(Of T As {Form, New})(ByVal caption As String)
        ' Children are matched by caption (Text), not by form type, and the match is exact, case
        ' and spacing included. If an open form of type T shows a different caption, the loop
        ' misses it and a second instance is opened. A child of another type that shows this
        ' caption is brought forward instead of opening T.
        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm.Text = caption Then

                ' Only the first child whose caption matches is raised. Exit Sub leaves both the
                ' loop and the method, so a click on an already open screen never builds a second
                ' copy.
                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        ' The New constraint on T lets this generic helper construct the form directly. The Form
        ' constraint is what makes MdiParent, Show and Focus available on it.
        Dim fm As New T
        ' MdiParent is set before Show, so the form opens inside this window and joins
        ' MdiChildren. Being in MdiChildren is what lets the loop above find it by caption on the
        ' next click of the same menu item.
        fm.MdiParent = Me
        fm.Show()
        ' Focus after Show moves keyboard input to the new child rather than leaving it on the
        ' child that was active before.
        fm.Focus()
    End Sub

#Region "Tools"

    Private Sub BackupDataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BackupDataToolStripMenuItem.Click
        ' Backup Data goes through the shared helper, so a second click while the screen is open
        ' only brings it forward. Any caption change in frmBackupData must be matched in this
        ' string for that reuse to keep working.
        ShowToolsChild(Of frmBackupData)("Backup Data")
    End Sub

    ''' <summary>
    ''' Restores a backup file made by Backup Data into the database, after the user picks the
    ''' file and confirms; the program then closes so that every screen reads the restored data.
    ''' </summary>
    Private Sub RestoreDataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RestoreDataToolStripMenuItem.Click
        ' Using disposes the dialog on every way out of this block, including the early Exit Sub
        ' lines for a cancelled pick or a refused confirmation.
        Using dlg As New OpenFileDialog
            dlg.Title = "Restore Data"
            ' The .zip filter is listed first, so it is the one applied when the dialog opens. The
            ' user can still switch to .sql or to all files, so RestoreBackupData may receive
            ' either kind of file, or any other.
            dlg.Filter = "Backup files (*.zip)|*.zip|SQL files (*.sql)|*.sql|All files (*.*)|*.*"
            ' Only the starting folder is set here. The user may browse elsewhere, so the chosen
            ' file need not come from the backup location.
            dlg.InitialDirectory = LocalPath(GetBackupLocation())
            ' Cancelling or closing the dialog returns without touching the data, the cursor or
            ' the status bar.
            If dlg.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub

            ' DefaultButton2 makes No the default answer, so pressing Enter cancels, and only an
            ' explicit Yes goes on. The full path is shown so the user can see which file will
            ' replace the data.
            If MsgBox("Restore the data from " & dlg.FileName & "?" & vbCrLf & _
                      "All current data will be replaced.", _
                      MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.Exclamation, "Restore Data") <> MsgBoxResult.Yes Then Exit Sub

            ' The wait cursor and status text are set before the restore because the restore runs
            ' on the UI thread and blocks the window until it returns.
            Me.Cursor = Cursors.WaitCursor
            StatusInitial.Text = "Restoring data. Please wait..."
            ' DoEvents lets the status bar repaint with the new text before the blocking restore
            ' starts. Without it, the message might not appear until the restore has already
            ' finished.
            Application.DoEvents()
            ' The Boolean result alone decides what follows. On False, the cursor and status are
            ' put back, no audit row is written and the program stays open. Nothing further is
            ' shown from this handler in that case.
            Dim bDone As Boolean = RestoreBackupData(dlg.FileName)
            Me.Cursor = Cursors.Default
            StatusInitial.Text = "Ready"
            If bDone Then
                ' The audit row is written only after a successful restore and before the program
                ' exits, with the restored file's path as its detail.
                Add_Audit_Trail("RESTORE DATA", "TOOLS", dlg.FileName)
                MsgBox("Restore successful." & vbCrLf & "Program will terminate now.", MsgBoxStyle.Information, "Restore Data")
                ' MsgBox is modal, so the exit happens only after the user dismisses the success
                ' message. Application.Exit then closes every open form, the MDI children
                ' included.
                Application.Exit()
            End If
        End Using
    End Sub

    Private Sub UnpostedTransactionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UnpostedTransactionToolStripMenuItem.Click
        ' The caption here must equal the text the unposted-transaction check screen shows, or
        ' each click opens another copy.
        ShowToolsChild(Of frmTransactionCheckUnPosted)("Transaction Check - Unposted")
    End Sub

    Private Sub ImportToTransaction2ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportToTransaction2ToolStripMenuItem.Click
        ' This same menu item is one of the two that the TRANSACTION-BILLING access enables in
        ' AccessMenuItems. A non-admin user with that access can therefore reach this import
        ' screen.
        ShowToolsChild(Of frmImportToTransaction2)("Import to Transaction 2")
    End Sub

    Private Sub DataAnalysisToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DataAnalysisToolStripMenuItem.Click
        ' The menu item's name and the screen's caption differ: the item is Data Analysis, while
        ' the caption matched among open children is Data Extractor. SetPrivilegeUser enables this
        ' item only when gsUserLogin is "data".
        ShowToolsChild(Of frmDataExtractor)("Data Extractor")
    End Sub

    ''' <summary>
    ''' Retrieve Data: client records retrieved from a CSV file (Client Migration).
    ''' </summary>
    Private Sub RetrieveDataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RetrieveDataToolStripMenuItem.Click
        ' The caption Client Migration, not the menu text Retrieve Data, is what a second click
        ' looks for among the open children.
        ShowToolsChild(Of frmMigrationClient2)("Client Migration")
    End Sub

    ''' <summary>
    ''' Update Members: member birthdays updated in bulk from a file (frmClientUpdateBirthday, the
    ''' later copy of the client-type update frmClientUpdateField, made in the same Visual Studio
    ''' version as this Utility menu; the client-type update has no menu item of its own).
    ''' </summary>
    Private Sub UpdateMembersToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UpdateMembersToolStripMenuItem.Click
        ' Matching uses Client Birthday Update. If the form's own caption differs, reuse fails and
        ' each click opens a new copy.
        ShowToolsChild(Of frmClientUpdateBirthday)("Client Birthday Update")
    End Sub

    ''' <summary>
    ''' Edit Report: paper and margins of a report definition (ReportEditor).
    ''' </summary>
    Private Sub EditReportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditReportToolStripMenuItem.Click
        ' Edit Report is reused like the other Tools screens: one open copy is brought forward
        ' rather than duplicated.
        ShowToolsChild(Of frmEditReport)("Edit Report")
    End Sub

    Private Sub Report1ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Report1ToolStripMenuItem.Click
        ' The caption Loan Report 1 identifies the open child, so only one such report screen is
        ' kept open through this menu.
        ShowToolsChild(Of frmLoanReport1)("Loan Report 1")
    End Sub

#End Region

#Region "Database"

    ''' <summary>
    ''' Each Database handler below is a one-line bridge from a menu item to one update routine. The
    ''' handlers do no rights check and keep no record of which routines have run. Nothing here
    ''' enforces an order among them, so any item can be clicked at any time and runs only its own
    ''' routine.
    ''' </summary>
    Private Sub Version4800IRColumnAddedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4800IRColumnAddedToolStripMenuItem.Click
        DB_Update_Version4800_IRColumn()
    End Sub

    Private Sub Version4800EmailAdjustedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4800EmailAdjustedToolStripMenuItem.Click
        DB_Update_Version4800_Email_Adjusted()
    End Sub

    Private Sub Version4800AddProjectToCollectorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4800AddProjectToCollectorToolStripMenuItem.Click
        DB_Update_Version4800_Add_Project_Collector()
    End Sub

    Private Sub Version4600IndividualHoldoutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4600IndividualHoldoutToolStripMenuItem.Click
        DB_Update_Version4600_Individual_Holdout()
    End Sub

    Private Sub Version4600MenuOptionsVerificationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4600MenuOptionsVerificationToolStripMenuItem.Click
        ' The routine run here is chosen by this call, not by the menu item's name. The two can
        ' differ, so when adding or renaming items, check the called routine rather than the
        ' caption.
        DB_Update_Version6000_MenuOptionVerification()
    End Sub

    Private Sub Version4600MenuOptionsVerificationToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles Version4600MenuOptionsVerificationToolStripMenuItem1.Click
        DB_Update_Version6000_MenuOptionFinancialStatements()
    End Sub

    Private Sub Version4501SignatoriesPerProjectToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4501SignatoriesPerProjectToolStripMenuItem.Click
        DB_Update_Version4501_SignatoriesPerProject()
    End Sub

    Private Sub Version4501OtherAssetsSetupToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4501OtherAssetsSetupToolStripMenuItem.Click
        DB_Update_Version4501_OtherAssetSetup()
    End Sub

    Private Sub Version4502UndividedProfitsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4502UndividedProfitsToolStripMenuItem.Click
        DB_Update_Version4502_UndividedProfitsSetup()
    End Sub

    Private Sub Version5402ConsolidatedInterfaceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version5402ConsolidatedInterfaceToolStripMenuItem.Click
        ' The menu item's name and the routine it runs carry different numbers. The call on this
        ' line is what actually runs.
        DB_Update_Version4502_ConsolidatedInterface()
    End Sub

    Private Sub Version4503DueFromToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4503DueFromToolStripMenuItem.Click
        DB_Update_Version4503_DueFrom()
    End Sub

    Private Sub Version4401AddPhilhealthFieldToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4401AddPhilhealthFieldToolStripMenuItem.Click
        DB_Update_Version4401_AddedPhilHealth()
    End Sub

    Private Sub Version4373ModifiedExplanationTableToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4373ModifiedExplanationTableToolStripMenuItem.Click
        DB_Update_Version4373_ModifiedExplanationTable()
    End Sub

    Private Sub Version4371AddedShareToLoanToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4371AddedShareToLoanToolStripMenuItem.Click
        DB_Update_Version4371_Added_Share_to_Loan()
    End Sub

    Private Sub Version4372ModifiedAdditionalFieldsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4372ModifiedAdditionalFieldsToolStripMenuItem.Click
        DB_Update_Version4372_ModifiedAdditionalFields()
    End Sub

    Private Sub Version4362DateClosedAddedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4362DateClosedAddedToolStripMenuItem.Click
        DB_Update_Version4362_AddDateClosed()
    End Sub

    Private Sub Version4361PrivacyAccountAccesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4361PrivacyAccountAccesToolStripMenuItem.Click
        ' An access name reaches a menu only through a Case in AccessMenuItems. Names that fall to
        ' its empty Case Else open no menu item, even when a user holds a row for them in
        ' user_access.
        DB_Update_Version4361_AddPrivacyAccountAccess()
    End Sub

    Private Sub Version4361HeadAccountToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4361HeadAccountToolStripMenuItem.Click
        DB_Update_Version4361_HeadAccount()
    End Sub

    Private Sub Version4360AddDecimalToInterestRateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4360AddDecimalToInterestRateToolStripMenuItem.Click
        DB_Update_Version4360_AddDecimalInterestRate()
    End Sub

    Private Sub Version4304AddLastNameInNotFoundToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4304AddLastNameInNotFoundToolStripMenuItem.Click
        DB_Update_Version4304_Billing_Not_Found_Client()
    End Sub

    Private Sub Version4302ItemExplanationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4302ItemExplanationToolStripMenuItem.Click
        DB_Update_Version4302_ItemExplanation()
    End Sub

    Private Sub Version4301LoanApplicationCarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4301LoanApplicationCarToolStripMenuItem.Click
        DB_Update_Version4301_MenuOptionLoanCar()
    End Sub

    Private Sub Version4300LoanApplicationHousingToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4300LoanApplicationHousingToolStripMenuItem.Click
        DB_Update_Version4300_MenuOptionLoanHousing()
    End Sub

    Private Sub Version4294TransCodeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4294TransCodeToolStripMenuItem.Click
        DB_Update_Version4294_TransCode()
    End Sub

    Private Sub Version4291GL3rdLevelIndexToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4291GL3rdLevelIndexToolStripMenuItem.Click
        DB_Update_Version4291_GL3rdLevelIndex()
    End Sub

    Private Sub Version4291ShortNameUniqueToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4291ShortNameUniqueToolStripMenuItem.Click
        DB_Update_Version4291_ShortNameToNull()
    End Sub

    Private Sub Version4197LoanVoucherStoredProcedureToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4197LoanVoucherStoredProcedureToolStripMenuItem.Click
        DB_Update_Version4197_LoanVoucherStoredProcedure()
    End Sub

    Private Sub Version4196LoanAmortizationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4196LoanAmortizationToolStripMenuItem.Click
        DB_Update_Version4196_LoanAmortization()
    End Sub

    Private Sub Version4194LoanServiceFeeAddOnToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4194LoanServiceFeeAddOnToolStripMenuItem.Click
        DB_Update_Version4194_LoanServiceFeeAddOn()
    End Sub

    Private Sub Version4187EventsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4187EventsToolStripMenuItem.Click
        DB_Update_Version4187_Events()
    End Sub

    Private Sub Version4186SubAccountStoredProcToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4186SubAccountStoredProcToolStripMenuItem.Click
        DB_Update_Version4186_SubAccountStoredProc()
    End Sub

    Private Sub Version4186ReportColumnInterfaceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4186ReportColumnInterfaceToolStripMenuItem.Click
        DB_Update_Version4186_ReportColumnInterface()
    End Sub

    Private Sub Version4176DamayanMemberToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4176DamayanMemberToolStripMenuItem.Click
        DB_Update_Version4176_DamayanMember()
    End Sub

    Private Sub Version5000ModifiedUsersTableToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version5000ModifiedUsersTableToolStripMenuItem.Click
        DB_Update_Version5000_ModifiedUsersTable()
    End Sub

    Private Sub Version5000AddUserEmailToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version5000AddUserEmailToolStripMenuItem.Click
        DB_Update_Version5000_AddUserEmail()
    End Sub

    Private Sub Version5000ClientPasswordModifiedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version5000ClientPasswordModifiedToolStripMenuItem.Click
        DB_Update_Version5000_ClientPasswordModified()
    End Sub
    Private Sub Version4204ServiceAmountSetupToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4204ServiceAmountSetupToolStripMenuItem.Click
        DB_Update_Version4204_ServiceAmountSetup()
    End Sub

    Private Sub Version4211PDCToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4211PDCToolStripMenuItem.Click
        DB_Update_Version4211_PDC()
    End Sub

    Private Sub Version4203MenuOptionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4203MenuOptionToolStripMenuItem.Click
        DB_Update_Version4213_MenuOptions()
    End Sub

    Private Sub Version4224MenuOptionCollection2ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4224MenuOptionCollection2ToolStripMenuItem.Click
        DB_Update_Version4224_MenuOptionCollection2()
    End Sub

    Private Sub Version4228LoanMigrationGroupToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4228LoanMigrationGroupToolStripMenuItem.Click
        DB_Update_Version4228_LoanMigrationGroup()
    End Sub

    Private Sub Version4230NewDocZALVATIAToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4230NewDocZALVATIAToolStripMenuItem.Click
        DB_Update_Version4230_NewDocDMCM()
    End Sub

    Private Sub Version4234PDCAddServiceFeeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4234PDCAddServiceFeeToolStripMenuItem.Click
        DB_Update_Version4234_PDCServiceFee()
    End Sub

    Private Sub Version4239InitialSetupModeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4239InitialSetupModeToolStripMenuItem.Click
        DB_Update_Version4239_InitialSetupMode()
    End Sub

    Private Sub Version4241MenuOptionCollection3ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4241MenuOptionCollection3ToolStripMenuItem.Click
        DB_Update_Version4241_MenuOptionCollection3()
    End Sub

    Private Sub Version4243SubscribedCapitalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4243SubscribedCapitalToolStripMenuItem.Click
        DB_Update_Version4243_SubscribedCapital()
    End Sub

    Private Sub Version4244InterestDiminishingToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4244InterestDiminishingToolStripMenuItem.Click
        DB_Update_Version4244_InterestDiminishing()
    End Sub

    Private Sub Version4246SavingsInterest3ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4246SavingsInterest3ToolStripMenuItem.Click
        DB_Update_Version4246_SavingsInterest3()
    End Sub

    Private Sub Version4248ImportForBillingToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4248ImportForBillingToolStripMenuItem.Click
        DB_Update_Version4248_ImportForBilling()
    End Sub

    Private Sub Version4254MenuOptionBatchPDCPaymentToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4254MenuOptionBatchPDCPaymentToolStripMenuItem.Click
        DB_Update_Version4254_MenuOptionBatchPDCPayment()
    End Sub

    Private Sub Version4291ProjectDescriptionExpandedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4291ProjectDescriptionExpandedToolStripMenuItem.Click
        DB_Update_Version4291_ProjectDescriptionExpanded()
    End Sub

    Private Sub Version4316LoanWithBenefitsDeductionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4316LoanWithBenefitsDeductionToolStripMenuItem.Click
        DB_Update_Version4316_LoanWithBenefitsDeduction()
    End Sub

    Private Sub Version4319AuditTrailToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4319AuditTrailToolStripMenuItem.Click
        DB_Update_Version4319_AuditTrail()
    End Sub

    Private Sub Version4319BankReconToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4319BankReconToolStripMenuItem.Click
        DB_Update_Version4319_BankRecon()
    End Sub

    Private Sub Version4320TranSummaryFieldToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4320TranSummaryFieldToolStripMenuItem.Click
        DB_Update_Version4320_TranSummaryField()
    End Sub

    Private Sub Version4320VariableValueAdjustedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4320VariableValueAdjustedToolStripMenuItem.Click
        DB_Update_Version4320_VariableValueAdjusted()
    End Sub

    Private Sub Version4327SavingsInterestDocAddedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4327SavingsInterestDocAddedToolStripMenuItem.Click
        DB_Update_Version4327_SavingsInterestDoc()
    End Sub

    Private Sub Version4328PettyCashFundTableToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4328PettyCashFundTableToolStripMenuItem.Click
        DB_Update_Version4328_PettyCashFundTable()
    End Sub

    Private Sub Version4329AddedAccountVerificatio3MenuToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4329AddedAccountVerificatio3MenuToolStripMenuItem.Click
        DB_Update_Version4329_AccountVerification3Menu()
    End Sub

    Private Sub Version4340AddedPasswordFieldToClientToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4340AddedPasswordFieldToClientToolStripMenuItem.Click
        DB_Update_Version4340_ClientPassword()
    End Sub

    Private Sub Version4340AddNewUserAccessDocumentCheckIssuanceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4340AddNewUserAccessDocumentCheckIssuanceToolStripMenuItem.Click
        ' Any access that an update like this one makes available is turned into menu items by
        ' UserAccess only if its trimmed, upper-cased name matches a Case in AccessMenuItems.
        ' Otherwise holding it enables nothing.
        DB_Update_Version4340_UserAccessDocumentCheckIssuance()
    End Sub

    Private Sub Version4344PurchaseJournalTransactionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4344PurchaseJournalTransactionToolStripMenuItem.Click
        DB_Update_Version4344_PurchaseJournal()
    End Sub

    Private Sub Version4347SalesJournalTransactionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4347SalesJournalTransactionToolStripMenuItem.Click
        DB_Update_Version4347_SalesJournal()
    End Sub

    Private Sub Version4350AddUserAccessAdjustmentGeneratorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4350AddUserAccessAdjustmentGeneratorToolStripMenuItem.Click
        ' A new access name is matched by UserAccess only after Trim and ToUpper. A stored name
        ' that differs from the Case text in anything else, such as inner spacing, opens no menu.
        DB_Update_Version4350_UserAccessAdjustmentGenerator()
    End Sub

    Private Sub Version4350CollectionListParametersToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4350CollectionListParametersToolStripMenuItem.Click
        DB_Update_Version4350_CollectionListParameters()
    End Sub

    Private Sub Version4374AddedCollectorToClientToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4374AddedCollectorToClientToolStripMenuItem.Click
        DB_Update_Version4374_CollectorToClient()
    End Sub

    Private Sub Version4375LedgerPrintingTagToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4375LedgerPrintingTagToolStripMenuItem.Click
        DB_Update_Version4375_LedgerPrintingTag()
    End Sub

    Private Sub UpdateDecliningLoanToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UpdateDecliningLoanToolStripMenuItem.Click
        DB_Update_Version4380_DecliningLoan()
    End Sub

    Private Sub AddNewUserAccessLoanBalanceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddNewUserAccessLoanBalanceToolStripMenuItem.Click
        ' UserAccess enables every owner menu above a granted item by walking OwnerItem. A user
        ' granted only this kind of access still sees the parent menus that lead to it.
        DB_Update_Version4390_UserAccessLoanBalance()
    End Sub

    Private Sub ORPrintingReprintStatusToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ORPrintingReprintStatusToolStripMenuItem.Click
        DB_Update_Version4390_ORReprintStatus()
    End Sub

    Private Sub HoldOutAmountWithdrawalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HoldOutAmountWithdrawalToolStripMenuItem.Click
        DB_Update_Version4390_HoldOutAmount()
    End Sub

    Private Sub HealthCareFieldOnClientToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HealthCareFieldOnClientToolStripMenuItem.Click
        DB_Update_Version4390_HealthCare()
    End Sub

    Private Sub CancelledCheckToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CancelledCheckToolStripMenuItem.Click
        DB_Update_Version4390_CancelledCheck()
    End Sub

    Private Sub Add2DigitsToDocumentToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Add2DigitsToDocumentToolStripMenuItem.Click
        ' As with the other Database items, running this twice is only as harmless as the routine
        ' itself makes it, since the handler adds no guard of its own.
        DB_Update_Version4391_DocumentTwoDigits()
    End Sub

#End Region

End Class
