' Gives the main MDI window its menu actions: most items open a setup, entry or report screen
' inside this window, a group of version items call database update routines, and one item builds
' the client_image table. A screen handler walks MdiChildren, compares each child's Text with a
' fixed caption, raises the first match and returns. With no match it constructs the form, makes
' this window its MdiParent, shows it and gives it focus. The version items pass no arguments and
' check nothing before calling their routine. The table builder sends three SQL batches over
' myConn, which Module1 shares, so session settings changed by one batch persist for the next
' batch and for later users of that connection.
Imports PririBex.Module1
Imports MySql.Data.MySqlClient

Partial Public Class MDIParent1
    Inherits Form

    ''' <summary>
    ''' Every menu handler below follows this pattern: reuse the open MDI child with the given
    ''' caption, otherwise create a new one. The match is on Form.Text, not on the form's type, so
    ''' the string here must equal the caption the form sets for itself. If the caption differs, or
    ''' is changed while the form is open, each click opens another copy.
    ''' </summary>
    Private Sub ComputerRegistrationToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ComputerRegistrationToolStripMenuItem1.Click
        ' The loop stops at the first child whose caption matches, so only that one is raised.
        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm.Text = "Computer Registration" Then

                ' BringToFront raises the existing child inside this window without recreating it,
                ' so anything already typed on that screen is kept.
                ChildForm.BringToFront()
                ' Exit Sub leaves the whole handler, not just the loop, and that is what skips the
                ' creation code below once a match is found.
                Exit Sub

            End If
        Next

        ' Setting MdiParent before Show makes the form open inside this window and appear in
        ' MdiChildren for the next lookup.
        Dim fm As New frmComputerRegistration3
        fm.MdiParent = Me
        fm.Show()
        ' Focus is called after Show because a control that is not yet visible cannot take focus.
        fm.Focus()
    End Sub

    ''' <summary>
    ''' Same lookup-or-create steps as the handler above. The caption string is the only key, so if
    ''' the customer screen's title is renamed, this string must change with it.
    ''' </summary>
    Private Sub CustomerRegistrationToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles CustomerRegistrationToolStripMenuItem1.Click
        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm.Text = "Customer Registration" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmCustomerRegistration2
        fm.MdiParent = Me
        ' Show returns at once without waiting for the form to close, so the handler ends while
        ' the new screen stays open alongside the others.
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub ClientsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClientsToolStripMenuItem.Click
        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm.Text = "Client File" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        ' A new instance is built only when no child titled "Client File" is open. A closed child
        ' no longer appears in MdiChildren, so reopening after a close creates a fresh form rather
        ' than restoring the old one.
        Dim fm As New frmClient
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub ProjectsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ProjectsToolStripMenuItem.Click
        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm.Text = "Project File" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmProject2
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub AccountRegisterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AccountRegisterToolStripMenuItem.Click
        For Each ChildForm As Form In Me.MdiChildren
            ' The key includes the " - Holdout" suffix, so a child titled just "Account Register"
            ' is not treated as this screen and does not stop a new one opening.
            If ChildForm.Text = "Account Register - Holdout" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmAccountRegister_Holdout
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub ColumnInterfaceSummarizedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ColumnInterfaceSummarizedToolStripMenuItem.Click
        For Each ChildForm As Form In Me.MdiChildren
            ' The key is the form's caption, which differs from the menu item's wording. This
            ' string must follow the caption, not the menu label.
            If ChildForm.Text = "Report Column Interface 3rd Level" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmReportColumnInterface3rdLevel
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub LoanSetupToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LoanSetupToolStripMenuItem.Click
        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm.Text = "Loan Setup" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmLoanSetup
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    ''' <summary>
    ''' InitializeComponent creates the menu items. Until it runs, those WithEvents fields are
    ''' Nothing, so none of the Handles clauses in this file can fire before it.
    ''' </summary>
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Private Sub CheckIssuanceToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles CheckIssuanceToolStripMenuItem1.Click
        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm.Text = "Check Issuance" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmCheckIssuance2
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub LoanChargesToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles LoanChargesToolStripMenuItem1.Click
        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm.Text = "Loan Charges Table" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmLoanCharges
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub FiscalYearToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FiscalYearToolStripMenuItem.Click
        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm.Text = "Fiscal Year Setup" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmFiscalYear
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub FinancialConditionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FinancialConditionToolStripMenuItem.Click
        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm.Text = "Balance Sheet Report" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmReportBalanceSheet2
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub


    Private Sub PrintingSetupToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles PrintingSetupToolStripMenuItem1.Click
        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm.Text = "Printing Setup" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmPrintingSetup
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub TrialBalanceDailyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TrialBalanceDailyToolStripMenuItem.Click
        For Each ChildForm As Form In Me.MdiChildren
            ' This caption and "Trial Balance - Monthly Detailed" in a later handler are different
            ' strings, so one daily and one monthly detailed screen can be open at the same time.
            If ChildForm.Text = "Trial Balance - Daily Detailed" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmReportTrialBalanceDailyDetailed
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub


    Private Sub TransactionCheckToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TransactionCheckToolStripMenuItem.Click
        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm.Text = "Transaction Check" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmTransactionCheck
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub


    Private Sub GeneralLedgerMonthlyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GeneralLedgerMonthlyToolStripMenuItem.Click
        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm.Text = "Report General Ledger" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmReportGeneralLedger
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub CRJPerCollectorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CRJPerCollectorToolStripMenuItem.Click
        For Each ChildForm As Form In Me.MdiChildren
            ' The cash receipt journal handlers search for three different captions (per
            ' collector, monthly and daily summary), so each keeps its own single instance and
            ' none reuses another's window.
            If ChildForm.Text = "Report Cash Receipt Journal - Per Collector" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmReportCashReceiptJournalPerCollector
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub WithdrawalsPerTellerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles WithdrawalsPerTellerToolStripMenuItem.Click
        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm.Text = "Report Withdrawals Per Teller" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmReportWithdrawalsPerTeller2
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub TrialBalanceToolStripMenuItem2_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub CRJMonthlyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CRJMonthlyToolStripMenuItem.Click
        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm.Text = "Report Cash Receipt Journal - Monthly" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmReportCashReceiptJournalMonthly
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub MonthlyLoanReleaseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MonthlyLoanReleaseToolStripMenuItem.Click
        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm.Text = "Monthly Loan Released" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmReportMonthlyLoanReleased
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()

    End Sub


    Private Sub DirectPrintingToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DirectPrintingToolStripMenuItem.Click
        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm.Text = "Direct Printing" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New DirectPrinting2
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub TrialBalanceDetailedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TrialBalanceDetailedToolStripMenuItem.Click
        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm.Text = "Trial Balance - Monthly Detailed" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmReportTrialBalanceMonthlyDetailed
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub


    Private Sub LoanApplicationToolStripMenuItem_Click(sender As Object, e As EventArgs)
        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm.Text = "Loan Application" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmLoanApplicationStraight2
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub UserLogListToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UserLogListToolStripMenuItem.Click
        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm.Text = "User Log List" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmUserLogList
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub AgingOfReceivablesToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ForwardBalanceToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ForwardBalanceToolStripMenuItem1.Click
        For Each ChildForm As Form In Me.MdiChildren
            ' This handler and the Loan Balances handler below both create
            ' frmReportLoanForwardBalance, but they search for different captions: "Loan Balance"
            ' here and "Loan Forward Balances" there. An instance opened from one menu is reused
            ' by the other only if its caption equals that menu's search string.
            If ChildForm.Text = "Loan Balance" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmReportLoanForwardBalance
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub ScheduleBalanceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ScheduleBalanceToolStripMenuItem.Click
        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm.Text = "Account Balance" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmReportAccountBalance
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    ''' <summary>
    ''' Creates the client_image table after a Yes/No prompt. It runs three separate batches on the
    ''' shared myConn, so the session variables saved by the first batch are still there for the
    ''' third.
    ''' </summary>
    Private Sub CreateImageTableToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CreateImageTableToolStripMenuItem.Click
        ' Only the command is disposed in Finally; myConn comes from Module1 and is not closed
        ' here.
        Dim comm As New MySql.Data.MySqlClient.MySqlCommand
        ' The Try covers the prompt and all three ExecuteNonQuery calls, so an exception from any
        ' of them goes to the single Catch below, and the batches after the failing one do not
        ' run.
        Try
            ' Answering No skips every statement, and Finally still disposes the unused command.
            If MsgBox("Create Image table." & vbNewLine & _
                      "Continue? ", _
                      MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then

                ' myConn must already be open; if it is not, ExecuteNonQuery throws and the Catch
                ' shows the message.
                comm.Connection = myConn
                comm.CommandText = "/*!40101 SET @OLD_CHARACTER_SET_CLIENT=@@CHARACTER_SET_CLIENT */;" & _
                                    "/*!40101 SET @OLD_CHARACTER_SET_RESULTS=@@CHARACTER_SET_RESULTS */;" & _
                                    "/*!40101 SET @OLD_COLLATION_CONNECTION=@@COLLATION_CONNECTION */;" & _
                                    "/*!40101 SET NAMES utf8 */;" & _
                                    "/*!40014 SET @OLD_UNIQUE_CHECKS=@@UNIQUE_CHECKS, UNIQUE_CHECKS=0 */;" & _
                                    "/*!40014 SET @OLD_FOREIGN_KEY_CHECKS=@@FOREIGN_KEY_CHECKS, FOREIGN_KEY_CHECKS=0 */;" & _
                                    "/*!40101 SET @OLD_SQL_MODE=@@SQL_MODE, SQL_MODE='NO_AUTO_VALUE_ON_ZERO' */;" & _
                                    "USE pellebexdb;"
                ' The semicolon-separated statements run in order within this one call.
                comm.ExecuteNonQuery()

                ' The UNIQUE key on idclient allows one image row per client, so a second row for
                ' the same client is rejected. ON DELETE CASCADE removes the row when its client
                ' row is deleted. Each mediumblob holds up to 16,777,215 bytes (2^24 - 1). The
                ' foreign key needs InnoDB and an existing `client` table whose idclient is an
                ' indexed int unsigned column, or the CREATE fails. There is no IF NOT EXISTS, so
                ' a second run fails with a table-exists error.
                comm.CommandText = "CREATE TABLE  `pellebexdb`.`client_image` (" & _
                                    "`idclient_image` int(10) unsigned NOT NULL AUTO_INCREMENT," & _
                                    "`idclient` int(10) unsigned NOT NULL DEFAULT '0'," & _
                                    "`client_image` mediumblob," & _
                                    "`signature` mediumblob," & _
                                    "`filesize` int(10) unsigned NOT NULL DEFAULT '0'," & _
                                    "`filesize2` int(10) unsigned NOT NULL DEFAULT '0'," & _
                                    "PRIMARY KEY (`idclient_image`)," & _
                                    "UNIQUE KEY `Index_3` (`idclient`)," & _
                                    "KEY `FK_client_image_1` (`idclient`)," & _
                                    "CONSTRAINT `FK_client_image_1` FOREIGN KEY (`idclient`) REFERENCES `client` (`idclient`) ON DELETE CASCADE" & _
                                    ") ENGINE=InnoDB DEFAULT CHARSET=latin1;"
                ' If this CREATE fails, for example because the table already exists, control
                ' jumps to the Catch, which puts back the settings from the first batch.
                comm.ExecuteNonQuery()

                ' Restores the values saved by the first batch. The @OLD_ variables exist only in
                ' that session, so this must run on the same connection.
                comm.CommandText = "/*!40101 SET SQL_MODE=@OLD_SQL_MODE */;" & _
                                    "/*!40014 SET FOREIGN_KEY_CHECKS=@OLD_FOREIGN_KEY_CHECKS */;" & _
                                    "/*!40014 SET UNIQUE_CHECKS=@OLD_UNIQUE_CHECKS */;" & _
                                    "/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;" & _
                                    "/*!40101 SET CHARACTER_SET_RESULTS=@OLD_CHARACTER_SET_RESULTS */;" & _
                                    "/*!40101 SET COLLATION_CONNECTION=@OLD_COLLATION_CONNECTION */;" & _
                                    "/*!40101 SET CHARACTER_SET_CLIENT=@OLD_CHARACTER_SET_CLIENT */;"
                ' Reached only when the CREATE succeeded. Until this batch runs, myConn keeps
                ' NO_AUTO_VALUE_ON_ZERO from the first batch, and under that mode an insert of 0
                ' into an AUTO_INCREMENT column stores 0 instead of taking the next number.
                comm.ExecuteNonQuery()
                ' Reached only after all three batches succeed.
                MsgBox("Update successful.")
            End If

        Catch ex As Exception
            ' Any server or connection error lands here. Nothing is undone, because MySQL commits
            ' CREATE TABLE implicitly.
            RestoreSessionSettings()
            ' ex.Message is the text of whichever call failed first. For example, if the CREATE
            ' fails, the restore batch after it was never sent and the success message is not
            ' shown.
            MsgBox(ex.Message)

        Finally
            ' Runs after the Catch as well, so the command is also released when a batch failed.
            comm.Dispose()
        End Try
    End Sub

    Private Sub LoanBalancesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LoanBalancesToolStripMenuItem.Click

        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm.Text = "Loan Forward Balances" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmReportLoanForwardBalance
        ' ReportCaption is set before Show, so the value is already in place when the form's Load
        ' handler runs during Show. The lookup above finds this instance on a later click only if
        ' the form's Text ends up equal to "Loan Forward Balances".
        fm.ReportCaption = "Loan Forward Balances"
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub WitdrawalSetupToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles WitdrawalSetupToolStripMenuItem.Click
        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm.Text = "Withdrawal Setup" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmWithdrawalSetup
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub AccountSetupToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AccountSetupToolStripMenuItem.Click
        For Each ChildForm As Form In Me.MdiChildren
            ' The search uses "Credit Account Setup", not the menu's "Account Setup" wording. Only
            ' the form's own caption decides whether an open copy is reused.
            If ChildForm.Text = "Credit Account Setup" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmAccountSetup
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    ''' <summary>
    ''' The version handlers only call the matching routine in Module1. This handler asks for no
    ''' confirmation and records nothing, so any prompt or guard against running twice has to be in
    ''' that routine.
    ''' </summary>
    Private Sub Version4153WithdrawalShareOnGLToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4153WithdrawalShareOnGLToolStripMenuItem.Click
        DB_Update_Version4153()
    End Sub

    Private Sub ShareCapitalSetupToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShareCapitalSetupToolStripMenuItem.Click
        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm.Text = "Share Capital Setup" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmShareSetup
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub Version4153TermsTypeLoanChargesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4153TermsTypeLoanChargesToolStripMenuItem.Click
        ' Like the other version items, this passes nothing to the routine. Which changes are
        ' made, and whether a second click repeats them, depends only on
        ' DB_Update_Version4153_TermsType.
        DB_Update_Version4153_TermsType()
    End Sub

    Private Sub Version4155SavingsTimeTagOnGLToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4155SavingsTimeTagOnGLToolStripMenuItem.Click
        DB_Update_Version4155_SavingsTime()
    End Sub

    Private Sub SavingsDepositSetupToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SavingsDepositSetupToolStripMenuItem.Click
        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm.Text = "Savings Deposit Setup" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmSavingsSetup
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub TimeDepositSetupToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TimeDepositSetupToolStripMenuItem.Click
        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm.Text = "Time Deposit Setup" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmTimeDepSetup
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub AccountVerificationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AccountVerificationToolStripMenuItem.Click
        For Each ChildForm As Form In Me.MdiChildren
            ' The comparison is equality on the whole caption, not a prefix match. The child
            ' titled "Account Verification 2" from the next handler therefore does not match here,
            ' and both verification screens can be open at once.
            If ChildForm.Text = "Account Verification" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmClientVerification3
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub AccountVerificationDesign2ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AccountVerificationDesign2ToolStripMenuItem.Click
        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm.Text = "Account Verification 2" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmClientVerificationDALRENO
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub Version4156PrintingSetupMarginDesignToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4156PrintingSetupMarginDesignToolStripMenuItem.Click
        DB_Update_Version4156_PrinterMargin()
    End Sub

    Private Sub CRJDailyDesign2ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CRJDailyDesign2ToolStripMenuItem.Click
        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm.Text = "Report Cash Receipt Journal - Daily Summary" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmReportCRJPerCollectorDesign2
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub Version4159AdjustedAmortToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4159AdjustedAmortToolStripMenuItem.Click
        ' Called directly on the UI thread, so the window does not respond to input until the
        ' routine returns.
        DB_Update_Version4159_AdjustAmort()
    End Sub

    Private Sub Version4160LoanChargesDaysToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4160LoanChargesDaysToolStripMenuItem.Click
        DB_Update_Version4160_DaysDivisor()
    End Sub

    Private Sub Version4160ClientMigrationNameAdjustToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4160ClientMigrationNameAdjustToolStripMenuItem.Click
        DB_Update_Version4160_ClientMigration()
    End Sub

    ''' <summary>
    ''' The class named in the comment below is the form created here; the lookup still goes by
    ''' caption.
    ''' </summary>
    Private Sub DividendComputationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DividendComputationToolStripMenuItem.Click
        'frmDividendComputation
        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm.Text = "Dividend Computation" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmDividendComputation
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub Version4168DividendExtraFieldToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4168DividendExtraFieldToolStripMenuItem.Click
        DB_Update_Version4168_Dividend()
    End Sub

    Private Sub Version4169DividendStoredToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Version4169DividendStoredToolStripMenuItem.Click
        DB_Update_Version4169_DividendStoredProcedure()

    End Sub

    Private Sub PatronageRefundComputationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PatronageRefundComputationToolStripMenuItem.Click
        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm.Text = "Patronage Refund Computation" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmPatRefComputation
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub CDJMonthlyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CDJMonthlyToolStripMenuItem.Click
        'frmReportDisbursementJournalMonthly2
        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm.Text = "Report Cash Disbursement Journal - Monthly" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmReportDisbursementJournalMonthly2
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub SavingsInterestToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SavingsInterestToolStripMenuItem.Click
        'frmSavingsInterestNew
        For Each ChildForm As Form In Me.MdiChildren
            ' Same rule as every screen handler here: if frmSavingsInterestNew sets a caption
            ' other than this string, each click adds another copy instead of raising the open
            ' one.
            If ChildForm.Text = "Savings Interest Computation" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmSavingsInterestNew
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub
End Class
