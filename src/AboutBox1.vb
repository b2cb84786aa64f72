Partial Public NotInheritable Class AboutBox1

    ''' <summary>
    ''' Handles MyBase.Load, so this runs once per form instance, before the form first becomes
    ''' visible, and everything below is in place when the user first sees the dialog. The values
    ''' are read again from the assembly metadata each time a new instance loads, so a changed
    ''' assembly attribute appears on the next build without edits here.
    ''' </summary>
    Private Sub AboutBox1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set the title of the form.
        Dim applicationTitle As String
        ' In Visual Basic a string compared with "" treats Nothing as empty, so a missing title
        ' attribute also falls through to the assembly-name branch. Only a title with at least one
        ' character, even a lone space, is used as it stands.
        If My.Application.Info.Title <> "" Then
            ' The assembly title is taken exactly as given, with no trimming and no extension
            ' stripping, unlike the fallback below.
            applicationTitle = My.Application.Info.Title
        Else
            ' GetFileNameWithoutExtension treats the text after the last dot as an extension and
            ' removes it. A name such as "Ledger" comes through unchanged. A dotted name such as
            ' "Ledger.Client" becomes just "Ledger", which can hide part of a dotted assembly name
            ' in the caption.
            applicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        ' The caption is always "About " followed by the chosen title; for example, a title of
        ' "Ledger" gives the window text "About Ledger".
        Me.Text = String.Format("About {0}", applicationTitle)
        ' Initialize all of the text displayed on the About Box.
        Me.LabelProductName.Text = My.Application.Info.ProductName
        Me.LabelVersion.Text = String.Format("Version {0}", My.Application.Info.Version.ToString)
        Me.LabelCopyright.Text = My.Application.Info.Copyright
        Me.LabelCompanyName.Text = My.Application.Info.CompanyName
        ' The box text is the assembly description, a line break, then one long literal joined
        ' with & and line continuations. Every part except the last ends in vbCrLf, so each note
        ' sits on its own line. The doubled vbCrLf after the first note leaves one blank line
        ' before the rest. To add a note, insert a new quoted piece ending in & vbCrLf & _ near
        ' the top. Keep the trailing & _ on every piece but the final one, or the statement no
        ' longer compiles as a single expression. The final piece has no line break after it, so
        ' the text ends without a trailing empty line.
        Me.TextBoxDescription.Text = My.Application.Info.Description + vbCrLf & _
            "-Created by Dana Whitfield" & vbCrLf & vbCrLf & _
              "2021-Jul-2 Version 4.8.0.0" & vbCrLf & _
              " - Withdrawal Hold-out 2 added." & vbCrLf & _
               "2021-Jun-2 Version 4.8.0.0" & vbCrLf & _
              " - Loan Monitoring, added Under Deductions." & vbCrLf & _
               "2021-May-25 Version 4.8.0.0" & vbCrLf & _
              " - Loan Monitoring, added No Deductions." & vbCrLf & _
               "2021-May-18 Version 4.8.0.0" & vbCrLf & _
              " - Loan Monitoring, added No Movement Loans." & vbCrLf & _
               "2021-May-5 Version 4.8.0.0" & vbCrLf & _
              " - Loan Monitoring, added All Matured Loans." & vbCrLf & _
               "2021-Apr-6 Version 4.8.0.0" & vbCrLf & _
              " - Minor modification and fixes." & vbCrLf & _
              "2021-Mar-23 Version 4.8.0.0" & vbCrLf & _
              " - Minor modification and fixes." & vbCrLf & _
              "2021-Mar-5 Version 4.8.0.0" & vbCrLf & _
              " - Add Project to Collector and Category." & vbCrLf & _
              "2021-Jan-21 Version 4.8.0.0" & vbCrLf & _
              " - Backup modified." & vbCrLf & _
              "2021-Jan-18 Version 4.8.0.0" & vbCrLf & _
              " - Email adjusted." & vbCrLf & _
              "2021-Jan-14 Version 4.8.0.0" & vbCrLf & _
              " - Fixed the installation error." & vbCrLf & _
              "2020-Dec-11 Version 4.8.0.0" & vbCrLf & _
              " - Removed Port Number in login." & vbCrLf & _
              "2020-Dec-9 Version 4.8.0.0" & vbCrLf & _
              " - Brand new look." & vbCrLf & _
              "2020-Nov-23 Version 4.8.0.0" & vbCrLf & _
              " - Removed the Basic Plan restrictions." & vbCrLf & _
              "2020-Nov-11 Version 4.8.0.0" & vbCrLf & _
              " - Corrected Balance Sheet Comparative Yearly Report." & vbCrLf & _
              "2020-Nov-3 Version 4.8.0.0" & vbCrLf & _
              " - Modified Loan Application amortization schedule Daily Mode payment." & vbCrLf & _
              " - Restored original schedule of deducted interest." & vbCrLf & _
              "2020-Sep-23 Version 4.8.0.0" & vbCrLf & _
              " - Modified Passbook Printing, Added Doc Type( Verification 8 )." & vbCrLf & _
              "2020-Sep-13 Version 4.8.0.0" & vbCrLf & _
              " - Modified Passbook Printing, Merge Interest column to Deposit ( Verification 8 )." & vbCrLf & _
              "2020-Sep-9 Version 4.8.0.0" & vbCrLf & _
              " - Corrected Statement of Operation Comparative Yearly." & vbCrLf & _
              "2020-Sep-3 Version 4.8.0.0" & vbCrLf & _
              " - Modified JV and CV, Added Interest Receivable for Account Verification 8." & vbCrLf & _
              "2020-Aug-27 Version 4.8.0.0" & vbCrLf & _
              " - Modified GL, Added Interest Receivable for Account Verification 8." & vbCrLf & _
              "2020-Aug-19 Version 4.8.0.0" & vbCrLf & _
              " - Modified Loan selection on Cash Collection." & vbCrLf & _
              "2020-Jun-3 Version 4.8.0.0" & vbCrLf & _
              " - Loan Application ZALVATIA fixed bug." & vbCrLf & _
              "2020-May-13 Version 4.8.0.0" & vbCrLf & _
              " - Lock in Period." & vbCrLf & _
              "2020-Apr-8 Version 4.7.0.0" & vbCrLf & _
              " - Fixed TLS 1.2 error on Computer Activation." & vbCrLf & _
              "2020-Mar-18 Version 4.7.0.0" & vbCrLf & _
              " - Modified For VPS." & vbCrLf & _
              "2020-Feb-11 Version 4.6.0.0" & vbCrLf & _
              " - Account Balance Multi-column with Gender, added Address ." & vbCrLf & _
              "2020-Jan-31 Version 4.6.0.0" & vbCrLf & _
              " - Fixed Loan Application, Option for date Granted or First Payment Date for Payment." & vbCrLf & _
              "2020-Jan-22 Version 4.6.0.0" & vbCrLf & _
              " - Fixed Loan Application, amortization end date during leap year." & vbCrLf & _
              "2020-Jan-10 Version 4.6.0.0" & vbCrLf & _
              " - Modified Chart of accounts, auto-saved." & vbCrLf & _
              "2020-Jan-06 Version 4.6.0.0" & vbCrLf & _
              " - Modified Withdrawal (Hold-out), fixed unposting." & vbCrLf & _
              "2019-Dec-10 Version 4.6.0.0" & vbCrLf & _
              " - Client List - All Fields Report, added Account Balance column." & vbCrLf & _
              "2019-Dec-3 Version 4.6.0.0" & vbCrLf & _
              " - Client List - All Fields Report added." & vbCrLf & _
              "2019-Oct-23 Version 4.6.0.0" & vbCrLf & _
              " - Document Selection, minor modification." & vbCrLf & _
              "2019-Oct-14 Version 4.6.0.0" & vbCrLf & _
              " - Computation of Savings Interest, minor correction." & vbCrLf & _
              "2019-Oct-01 Version 4.6.0.0" & vbCrLf & _
              " - Client List - Membership Report added." & vbCrLf & _
              "2019-Sep-06 Version 4.6.0.0" & vbCrLf & _
              " - Modified Select used document." & vbCrLf & _
              "2019-Aug-06 Version 4.6.0.0" & vbCrLf & _
              " - Modified Loan Balances -Multi Columns Report." & vbCrLf & _
              "2019-Aug-01 Version 4.6.0.0" & vbCrLf & _
              " - Minor changes on reports." & vbCrLf & _
              "2019-Jul-29 Version 4.6.0.0" & vbCrLf & _
              " - Minor changes on reports." & vbCrLf & _
              "2019-Jul-26 Version 4.6.0.0" & vbCrLf & _
              " - Minor changes on reports." & vbCrLf & _
              "2019-Jul-24 Version 4.6.0.0" & vbCrLf & _
              " - Modified the search document on all transaction." & vbCrLf & _
              "2019-Jul-18 Version 4.6.0.0" & vbCrLf & _
              " - Bank Recon Report, added CV/DV# and Payee columns." & vbCrLf & _
              "2019-Jul-02 Version 4.6.0.0" & vbCrLf & _
              " - Savings Interest Computation, fixed closed accounts issue." & vbCrLf & _
              "2019-Jun-24 Version 4.6.0.0" & vbCrLf & _
              " - Minor fixed on concurrency violation error." & vbCrLf & _
              "2019-Jun-19 Version 4.6.0.0" & vbCrLf & _
              " - Change date permission added to Cash Collection." & vbCrLf & _
              " - Loan Closing Status, Principal balance will only computed, excluding Interest." & vbCrLf & _
              "2019-Jun-18 Version 4.6.0.0" & vbCrLf & _
              " - Savings Interest Computation modified." & vbCrLf & _
              "2019-Jun-15 Version 4.6.0.0" & vbCrLf & _
              " - Loan Application Printing, added option to remove amortization." & vbCrLf & _
              "2019-Jun-13 Version 4.6.0.0" & vbCrLf & _
              " - Added Individual Hold-out in Withdrawal." & vbCrLf & _
              "2019-Jun-10 Version 4.6.0.0" & vbCrLf & _
              " - New Theme." & vbCrLf & _
              "2019-Jun-04 Version 4.5.0.5" & vbCrLf & _
              " - Modified License Key." & vbCrLf & _
              "2019-Jun-03 Version 4.5.0.5" & vbCrLf & _
              " - Modified FC Yearly Comparative & Itemized Schedule of Other Assets/Liabilities(Sheet 3)." & vbCrLf & _
              "2019-May-30 Version 4.5.0.5" & vbCrLf & _
              " - Added Report Monthly Matured Loans." & vbCrLf & _
              "2019-May-16 Version 4.5.0.4" & vbCrLf & _
              " - Aging PAR 1 & 2, added loan references." & vbCrLf & _
              "2019-May-15 Version 4.5.0.4" & vbCrLf & _
              " - FS Comparative Yearly - Undivided Profits Modified." & vbCrLf & _
              "2019-May-12 Version 4.5.0.4" & vbCrLf & _
              " - Connection correction on GL Reports." & vbCrLf & _
              "2019-May-2 Version 4.5.0.4" & vbCrLf & _
              " - Added Unposted Transaction Tool." & vbCrLf & _
              "2019-Apr-10 Version 4.5.0.4" & vbCrLf & _
              " - Added new version of Statement of Operation with Fiscal Year ." & vbCrLf & _
              "2019-Apr-03 Version 4.5.0.4" & vbCrLf & _
              " - Cash Collection, added options for Service Fee/Fines." & vbCrLf & _
              " - Cash Disbursement-Cash, added Fines during Loan Entry." & vbCrLf & _
              "2019-Mar-21 Version 4.5.0.4" & vbCrLf & _
              " - Cash Disbursement-Cash/Check, allowing UNPOSTED Loan application." & vbCrLf & _
              "2019-Mar-20 Version 4.5.0.4" & vbCrLf & _
              " - Loan Application, disable posting on Net Proceeds." & vbCrLf & _
              " - Account Verification, Add First Payment column." & vbCrLf & _
              "2019-Feb-25 Version 4.5.0.3" & vbCrLf & _
              " - Added Due From Interface." & vbCrLf & _
              "2019-Jan-21 Version 4.5.0.3" & vbCrLf & _
              " - Free Version Released." & vbCrLf & _
              "2018-Dec-21 Version 4.5.0.2" & vbCrLf & _
              " - Added Consolidated Financial Condition Sheet 3 Report." & vbCrLf & _
              "2018-Dec-17 Version 4.5.0.2" & vbCrLf & _
              " - Added Income and Expense Sheet 3 Report." & vbCrLf & _
              "2018-Dec-13 Version 4.5.0.2" & vbCrLf & _
              " - Added Income and Expense Sheet 2 Report." & vbCrLf & _
              "2018-Dec-07 Version 4.5.0.2" & vbCrLf & _
              " - Consolidated Setup, for Consolidated FC Report." & vbCrLf & _
              "2018-Sep-18 Version 4.5.0.1" & vbCrLf & _
              " - Add Account Balance Multi-columns Report with Gender." & vbCrLf & _
              "2018-Aug-17 Version 4.5.0.1" & vbCrLf & _
              " - Adjust Name Column, Loan and Account Multi-columns Report." & vbCrLf & _
              "2018-Aug-16 Version 4.5.0.1" & vbCrLf & _
              " - CV-Custom Printing, modified signatories to per project." & vbCrLf & _
              "2018-Aug-15 Version 4.5.0.1" & vbCrLf & _
              " - Signatories Per Project." & vbCrLf & _
              "2018-Aug-09 Version 4.5.0.1" & vbCrLf & _
              " - Modified Loan Balance Report, add Negative Interest." & vbCrLf & _
              "2018-Aug-09 Version 4.5.0.1" & vbCrLf & _
              " - Fixed Damayan Computation." & vbCrLf & _
              "2018-Jun-27 Version 4.5.0.1" & vbCrLf & _
              " - Adjusted the number of Projects." & vbCrLf & _
              "2018-Jun-01 Version 4.5.0.1" & vbCrLf & _
              " - Adjustment Generator, added Transfer Below Minimum checkbox." & vbCrLf & _
              "2018-May-11 Version 4.5.0.0" & vbCrLf & _
              " - Free-Plan Version." & vbCrLf & _
              "2018-May-02 Version 4.4.0.2" & vbCrLf & _
              " - Corrected Principal amortization on ARA report." & vbCrLf & _
              "2018-Apr-21 Version 4.4.0.2" & vbCrLf & _
              " - Fixed Collection List. reprint error." & vbCrLf & _
              "2018-Apr-19 Version 4.4.0.2" & vbCrLf & _
              " - Modified Check Issuance." & vbCrLf & _
              "2018-Apr-10 Version 4.4.0.2" & vbCrLf & _
              " - Fixed negative interest value in Loan Balance Report." & vbCrLf & _
              "2018-Apr-05 Version 4.4.0.2" & vbCrLf & _
              " - Additional Client fields, Philhealth and others." & vbCrLf & _
              "2018-Mar-26 Version 4.4.0.1" & vbCrLf & _
              " - Computer Activation fixed, conforming website access." & vbCrLf & _
              "2018-Mar-19 Version 4.4.0.1" & vbCrLf & _
              " - Fixed CV-Check, Delete document error." & vbCrLf & _
              "2018-Mar-16 Version 4.4.0.1" & vbCrLf & _
              " - Added Change 3rd Level button to Chart of Accounts." & vbCrLf & _
              "2018-Mar-15 Version 4.4.0.1" & vbCrLf & _
              " - Added Change 2nd Level button to Chart of Accounts." & vbCrLf & _
              " - Added signatories to all Financial Reports." & vbCrLf & _
              "2018-Mar-05 Version 4.4.0.1" & vbCrLf & _
              " - Modified Computer Activation." & vbCrLf & _
              "2018-Feb-28 Version 4.4.0.1" & vbCrLf & _
              " - Add Signatories to Comparative Yearly-Summarized." & vbCrLf & _
              "2018-Feb-20 Version 4.4.0.0" & vbCrLf & _
              " - Restored Aging of Loans - PAR." & vbCrLf & _
              "2018-Feb-19 Version 4.4.0.0" & vbCrLf & _
              " - Balance Sheet/Statement of Operation Comparative Yearly added." & vbCrLf & _
              " - Balance Sheet/Statement of Operation Comparative Yearly Summarized added." & vbCrLf & _
              "2018-Feb-9 Version 4.4.0.0" & vbCrLf & _
              " - Fixed Import to Transaction, reprint error." & vbCrLf & _
              "2018-Jan-28 Version 4.4.0.0" & vbCrLf & _
              " - Fixed Savings Interest Transfer" & vbCrLf & _
              " - Timeout expired error" & vbCrLf & _
              "2018-Jan-25 Version 4.4.0.0" & vbCrLf & _
              " - Modified all Computation menu," & vbCrLf & _
              " - Adjusted Connection Timeout." & vbCrLf & _
              "2018-Jan-23 Version 4.4.0.0" & vbCrLf & _
              " - Additional Port Number on Login." & vbCrLf & _
              "-----------------------------------" & vbCrLf & _
              "2018-Jan-16 Version 4.3.9.1" & vbCrLf & _
              " - Correction on Loan Balance Per Type Report." & vbCrLf & _
              "2018-Jan-10 Version 4.3.9.1" & vbCrLf & _
              " - Restored Loan Release (Ctrl+R) on Loan Application." & vbCrLf & _
              "2018-Jan-05 Version 4.3.9.1" & vbCrLf & _
              " - Modified CDJ Daily Report. Adjusted Sundry Account." & vbCrLf & _
              " - Modified Account Verification-5. Adjusted Reference Number width." & vbCrLf & _
              "2018-Jan-03 Version 4.3.9.1" & vbCrLf & _
              " - Modified CDJ Daily Report. Adjusted explanation length." & vbCrLf & _
              "2017-Dec-29 Version 4.3.9.1" & vbCrLf & _
              " - Modified Damayan Computation." & vbCrLf & _
              "2017-Dec-21 Version 4.3.9.1" & vbCrLf & _
              " - Aging of Loans PAR 2 added to reports." & vbCrLf & _
              "2017-Nov-30 Version 4.3.9.1" & vbCrLf & _
              " - Cash Disbursement, Batch Loan Release corrected." & vbCrLf & _
              "2017-Nov-27 Version 4.3.9.1" & vbCrLf & _
              " - Co-Maker Index button added to Account Verification." & vbCrLf & _
              "2017-Nov-24 Version 4.3.9.1" & vbCrLf & _
              " - Fixed Daily Loan Report." & vbCrLf & _
              " - Fixed Damayan Computation." & vbCrLf & _
              "2017-Nov-23 Version 4.3.9.1" & vbCrLf & _
              " - Fixed Daily Loan Report." & vbCrLf & _
              " - Fixed Loan Application Interest Amortization (Straight)." & vbCrLf & _
              "2017-Nov-20 Version 4.3.9.1" & vbCrLf & _
              " - Enabled New Loan Release (F9) on CV." & vbCrLf & _
              "2017-Nov-18 Version 4.3.9.1" & vbCrLf & _
              " - Fixed Loan Release 'Cancelled' error." & vbCrLf & _
              "2017-Nov-10 Version 4.3.9.1" & vbCrLf & _
              " - Corrected Ledger Printing on Verification." & vbCrLf & _
              "2017-Nov-02 Version 4.3.9.1" & vbCrLf & _
              " - Modified Loan Application." & vbCrLf & _
              " - Improved Loan Releasing on CV." & vbCrLf & _
              "2017-Oct-30 Version 4.3.9.1" & vbCrLf & _
              " - Removed F9 Loan release in CV." & vbCrLf & _
              "2017-Oct-25 Version 4.3.9.1" & vbCrLf & _
              " - Account Receivable Analysis modified Loan Amount column." & vbCrLf & _
              " - Changed Loan Amount to Gross Amount." & vbCrLf & _
              "2017-Oct-19 Version 4.3.9.1" & vbCrLf & _
              " - Document Issuance, additional 2 digit added." & vbCrLf & _
              "2017-Oct-16 Version 4.3.9.0" & vbCrLf & _
              " - Loan Application modified." & vbCrLf & _
              "2017-Oct-02 Version 4.3.9.0" & vbCrLf & _
              " - Completed modification on Currency and Header Format " & vbCrLf & _
              " - on all reports. " & vbCrLf & _
              "2017-Sep-26 Version 4.3.9.0" & vbCrLf & _
              " - Modified Monthly Loan Released." & vbCrLf & _
              " - Fixed Verification-5, Loan History, Ledger Printing." & vbCrLf & _
              "2017-Sep-15 Version 4.3.9.0" & vbCrLf & _
              " - Added CV Monthly Report-Check Sort" & vbCrLf & _
              "2017-Sep-08 Version 4.3.9.0" & vbCrLf & _
              " - Modified Header Format on all reports for BIR" & vbCrLf & _
              "2017-Sep-04 Version 4.3.9.0" & vbCrLf & _
              " - Menu Correction" & vbCrLf & _
              " - Added New Access, Loan Balance Report/Member Ledger Printing" & vbCrLf & _
              "2017-Aug-29 Version 4.3.9.0" & vbCrLf & _
              " - Added Cash Collection Transaction" & vbCrLf & _
              " - With OR Reprint Tag." & vbCrLf & _
              "2017-Aug-17 Version 4.3.9.0" & vbCrLf & _
              " - Added Withdrawal Transaction with Hold-Out Amount." & vbCrLf & _
              " - Added Withdrawal Setup with Hold-Out Amount." & vbCrLf & _
              "2017-Aug-10 Version 4.3.9.0" & vbCrLf & _
              " - Multi-Column Loan/Account Balance Report adjusted." & vbCrLf & _
              "2017-Aug-09 Version 4.3.9.0" & vbCrLf & _
              " - Added Account Verification 5" & vbCrLf & _
              " - Resolved Interest on Passbook" & vbCrLf & _
              "2017-Aug-03 Version 4.3.9.0" & vbCrLf & _
              " - Correction on Client File" & vbCrLf & _
              " - Add error caused by Health Care field." & vbCrLf & _
              "2017-Jul-27 Version 4.3.9.0" & vbCrLf & _
              " - Modified Account Verification, Added Tabs" & vbCrLf & _
              " -   Personal, Business, Contact Numbers and Other Info" & vbCrLf & _
              "2017-Jul-25 Version 4.3.9.0" & vbCrLf & _
              " - Modified Monthly Loan Released," & vbCrLf & _
              " -   Added Restructured and Document Number." & vbCrLf & _
              "2017-Jul-20 Version 4.3.9.0" & vbCrLf & _
              " - Added Health Care to Client." & vbCrLf & _
              " - Added Health Care to Adjustment Generator." & vbCrLf & _
              "2017-Jun-29 Version 4.3.9.0" & vbCrLf & _
              " - Added General Ledger Detailed (All Account)." & vbCrLf & _
              "2017-Jun-27 Version 4.3.9.0" & vbCrLf & _
              " - Corrected Check entry and validation." & vbCrLf & _
              "2017-Jun-22 Version 4.3.9.0" & vbCrLf & _
              " - Added Loan-Accounts Balance (Multi-Columns) Report." & vbCrLf & _
              "2017-Jun-15 Version 4.3.9.0" & vbCrLf & _
              " - Cancel Check and Loan Closing Status Modified." & vbCrLf & _
              "2017-May-20 Version 4.3.9.0" & vbCrLf & _
              " - Daily Loan Report added." & vbCrLf & _
              "2017-May-15 Version 4.3.9.0" & vbCrLf & _
              " - New Subscription Format." & vbCrLf & _
              "2017-May-11 Version 4.3.8.0" & vbCrLf & _
              " - ARA With Address added." & vbCrLf & _
              "2017-May-10 Version 4.3.8.0" & vbCrLf & _
              " - Fixed Diminishing/Declining Cash Payment." & vbCrLf & _
              "2017-May-09 Version 4.3.8.0" & vbCrLf & _
              " - All General Ledger Reports modified." & vbCrLf & _
              "2017-May-02 Version 4.3.8.0" & vbCrLf & _
              " - Daily/Monthly Reports modified." & vbCrLf & _
              "2017-Apr-27 Version 4.3.8.0" & vbCrLf & _
              " - Discount Statement modified." & vbCrLf & _
              "2017-Apr-26 Version 4.3.8.0" & vbCrLf & _
              " - Signatory Setup added." & vbCrLf & _
              "2017-Apr-24 Version 4.3.8.0" & vbCrLf & _
              " - Account Verification 4, with Address." & vbCrLf & _
              "2017-Apr-20 Version 4.3.8.0" & vbCrLf & _
              " - TIN # added to Client File." & vbCrLf & _
              " - TIN # added to Account Balance Report." & vbCrLf & _
              "2017-Apr-10 Version 4.3.8.0" & vbCrLf & _
              " - New Computer Registration." & vbCrLf & _
              "2017-Mar-03 Version 4.3.7.6" & vbCrLf & _
              " - Fixed Journal Voucher - Per Document Report." & vbCrLf & _
              "2017-Feb-26 Version 4.3.7.6" & vbCrLf & _
              " - Added Print to PDF to Member Ledger Printing (Subscription)." & vbCrLf & _
              "2017-Feb-20 Version 4.3.7.5" & vbCrLf & _
              " - Adjusted CDJ Daily Report Reference column." & vbCrLf & _
              "2017-Feb-16 Version 4.3.7.5" & vbCrLf & _
              " - Fixed on Patronage Refund -No Reference." & vbCrLf & _
              "2017-Feb-14 Version 4.3.7.5" & vbCrLf & _
              " - Added Telephone/Mobilephone to Passbook Name Printing." & vbCrLf & _
              "2017-Feb-10 Version 4.3.7.5" & vbCrLf & _
              " - Added Daily Savings Deposit Report." & vbCrLf & _
              "2017-Feb-06 Version 4.3.7.5" & vbCrLf & _
              " - Adjustment Generator (Excess Amount Transfer) modified." & vbCrLf & _
              "2017-Jan-27 Version 4.3.7.5" & vbCrLf & _
              " - Added Adjustment Generator (Excess Amount Transfer)." & vbCrLf & _
              "2017-Jan-09 Version 4.3.7.5" & vbCrLf & _
              " - Member Ledger Printing Report modified." & vbCrLf & _
              "2016-Dec-30 Version 4.3.7.5" & vbCrLf & _
              " - Added Member Ledger Printing Report." & vbCrLf & _
              "2016-Dec-27 Version 4.3.7.4" & vbCrLf & _
              " - Added Collector in Account Receivable Analysis Report." & vbCrLf & _
              "2016-Dec-15 Version 4.3.7.4" & vbCrLf & _
              " - Withdrawals, allowed any number of items." & vbCrLf & _
              "2016-Dec-14 Version 4.3.7.4" & vbCrLf & _
              " - Account Verification-4 added." & vbCrLf & _
              "2016-Dec-09 Version 4.3.7.4" & vbCrLf & _
              " - Loan Summary added to ARA Report." & vbCrLf & _
              "2016-Dec-07 Version 4.3.7.4" & vbCrLf & _
              " - Monthly Loan Released Report modified." & vbCrLf & _
              "2016-Dec-06 Version 4.3.7.4" & vbCrLf & _
              " - Client List Report (for Spreadsheet) added." & vbCrLf & _
              "2016-Dec-01 Version 4.3.7.4" & vbCrLf & _
              " - Collector ID added to Client File." & vbCrLf & _
              "2016-Nov-28 Version 4.3.7.3" & vbCrLf & _
              " - Loan History Passbook Printing added." & vbCrLf & _
              "2016-Nov-21 Version 4.3.7.3" & vbCrLf & _
              " - Added Account Receivables Analysis Report." & vbCrLf & _
              "2016-Nov-15 Version 4.3.7.3" & vbCrLf & _
              " - Added Option 2 for OR PRINTING." & vbCrLf & _
              "2016-Nov-14 Version 4.3.7.3" & vbCrLf & _
              " - Daily Collection Report, added Printing Setup." & vbCrLf & _
              "2016-Nov-10 Version 4.3.7.3" & vbCrLf & _
              " - Statement of Operation Report correction." & vbCrLf & _
              "2016-Nov-07 Version 4.3.7.3" & vbCrLf & _
              " - GL Monthly Summarized Daily Report Added." & vbCrLf & _
              "2016-Nov-04 Version 4.3.7.3" & vbCrLf & _
              " - Corrected Daily Cash Position Report." & vbCrLf & _
              "2016-OCT-20 Version 4.3.7.3" & vbCrLf & _
              " - Modified Explanation Table." & vbCrLf & _
              " - Modified Savings Withdrawal Transaction." & vbCrLf & _
              " - Modified Savings Interest Computation." & vbCrLf & _
              "2016-OCT-14 Version 4.3.7.2" & vbCrLf & _
              " - Amortization Editing Allowed." & vbCrLf & _
              "2016-OCT-11 Version 4.3.7.2" & vbCrLf & _
              " - Modified Additional Loan fields." & vbCrLf & _
              "2016-OCT-07 Version 4.3.7.2" & vbCrLf & _
              " - Chart of Accounts correction." & vbCrLf & _
              "2016-OCT-06 Version 4.3.7.2" & vbCrLf & _
              " - Debit Account Balances (Multi-Columns) added." & vbCrLf & _
              "2016-OCT-05 Version 4.3.7.2" & vbCrLf & _
              " - Modified Loan Application - Declining Amortization." & vbCrLf & _
              "2016-OCT-04 Version 4.3.7.2" & vbCrLf & _
              " - Modified Loan Application - Straight Amortization." & vbCrLf & _
              "2016-OCT-03 Version 4.3.7.2" & vbCrLf & _
              " - Modify Loan Balances Per Type. Excluded zero balances." & vbCrLf & _
              " - Modify Daily Cash Position Report." & vbCrLf & _
              "2016-SEP-30 Version 4.3.7.2" & vbCrLf & _
              " - Daily Cash Position Report added." & vbCrLf & _
              "2016-SEP-20 Version 4.3.7.2" & vbCrLf & _
              " - Loan Application - With Share added." & vbCrLf & _
              " - Database updated. Additional 2 fields on loan amortization." & vbCrLf & _
              "2016-SEP-07 Version 4.3.7.1 " & vbCrLf & _
              " - Corrected CDJ Daily Report." & vbCrLf & _
              "2016-SEP-01 Version 4.3.7.1 " & vbCrLf & _
              " - Modified Loan Balance Multi-Column Report." & vbCrLf & _
              " - Removed limits on all DOCUMENT SEARCH." & vbCrLf & _
              "Aug 31, 2016 Version 4.3.7.1 " & vbCrLf & _
              " - Modified Account Balance Multi-Column Report." & vbCrLf & _
              "Aug 26, 2016 Version 4.3.7.1 " & vbCrLf & _
              " - Added Daily Cash Position Report." & vbCrLf & _
              "Aug 24, 2016 Version 4.3.7.1 " & vbCrLf & _
              " - Modified Loan Application, terms in years correction." & vbCrLf & _
              "Aug 14, 2016 Version 4.3.7.1 " & vbCrLf & _
              " - Added Data Extractor." & vbCrLf & _
              "Aug 11, 2016 Version 4.3.7.0 " & vbCrLf & _
              " - Modified GL Per Transaction Report, added check number and explanation." & vbCrLf & _
              "Aug 10, 2016 Version 4.3.7.0 " & vbCrLf & _
              " - Modified GL Detailed Report, added check number and explanation." & vbCrLf & _
              "Aug 08, 2016 Version 4.3.7.0 " & vbCrLf & _
              " - Modified Account Register, added multi-row delete." & vbCrLf & _
              "Aug 02, 2016 Version 4.3.7.0 " & vbCrLf & _
              " - Loan Closing, added close all item option." & vbCrLf & _
              "Jul 29, 2016 Version 4.3.7.0 " & vbCrLf & _
              " - Computation of Interest in Account verifier added." & vbCrLf & _
              "Jul 26, 2016 Version 4.3.7.0 " & vbCrLf & _
              " - Loan Balances (Multi-Columns) added" & vbCrLf & _
              "Jul 25, 2016 Version 4.3.7.0 " & vbCrLf & _
              " - Modified Loan Balances, added Exclude Closed Loans." & vbCrLf & _
              "Jul 25, 2016 Version 4.3.7.0 " & vbCrLf & _
              " - System Corruption Check." & vbCrLf & _
              "Jul 11, 2016 Version 4.3.7.0 " & vbCrLf & _
              " - System Corruption Check." & vbCrLf & _
              "Jun 21, 2016 Version 4.3.6.4 " & vbCrLf & _
              " - Online Registration added." & vbCrLf & _
              "May 26, 2016 Version 4.3.6.3 " & vbCrLf & _
              " - Corrected Loan application on Loan Type." & vbCrLf & _
              "May 24, 2016 Version 4.3.6.3 " & vbCrLf & _
              " - Account Balances Multi-Columns Report added." & vbCrLf & _
              "May 02, 2016 Version 4.3.6.3 " & vbCrLf & _
              " - Patref computation No Reference added." & vbCrLf & _
              "Apr 27, 2016 Version 4.3.6.3 " & vbCrLf & _
              " - Verification, Interest payment only on Loans." & vbCrLf & _
              "Apr 07, 2016 Version 4.3.6.3 " & vbCrLf & _
              " - Journal Voucher, adjusted the debit-credit columns." & vbCrLf & _
              "Mar 16, 2016 Version 4.3.6.2 " & vbCrLf & _
              " - Loan Closing and Loan for Releases, corrected project filter." & vbCrLf & _
              "Feb 18, 2016 Version 4.3.6.2 " & vbCrLf & _
              " - Loan Application, modified Interest-Service amortization." & vbCrLf & _
              "Feb 17, 2016 Version 4.3.6.2 " & vbCrLf & _
              " - Project Select, correction." & vbCrLf & _
              "Feb 11, 2016 Version 4.3.6.2 " & vbCrLf & _
              " - Modified User Administration buttons." & vbCrLf & _
              "Feb 05, 2016 Version 4.3.6.2 " & vbCrLf & _
              " - Account Verification corrected User Privacy account." & vbCrLf & _
              "Feb 01, 2016 Version 4.3.6.2 " & vbCrLf & _
              " - Loan Balances Summary, corrected." & vbCrLf & _
              "Jan 25, 2016 Version 4.3.6.2 " & vbCrLf & _
              " - Outstanding Loan, added Fines." & vbCrLf & _
              " - Project Setup correction." & vbCrLf & _
              " - Savings Interest correction." & vbCrLf & _
              "Jan 07, 2016 Version 4.3.6.2 " & vbCrLf & _
              " - Passbook Loan Heading correction." & vbCrLf & _
              "Dec 17, 2015 Version 4.3.6.2 " & vbCrLf & _
              " - Modified BATCH PDC PAYMENT." & vbCrLf & _
              "Dec 10, 2015 Version 4.3.6.2 " & vbCrLf & _
              " - Modified Aging-PAR Report" & vbCrLf & _
              "Dec 07, 2015 Version 4.3.6.2 " & vbCrLf & _
              " - Modified Cash Collection Per Collector Report" & vbCrLf & _
              " - Added BIR Requirements" & vbCrLf & _
              " - Cash Collection, Disbursement, JV and GL Monthly Report." & vbCrLf & _
              "Nov 11, 2015 Version 4.3.6.2 " & vbCrLf & _
              " - Date Closed and Date of Changed Status" & vbCrLf & _
              " - Added to Client file." & vbCrLf & _
              "Sep 28, 2015 Version 4.3.6.1 " & vbCrLf & _
              " - Verification, Privacy Account modified." & vbCrLf & _
              " - Added 2 more accounts." & vbCrLf & _
              "Sep 18, 2015 Version 4.3.6.1 " & vbCrLf & _
              " - Verification, Privacy Account lock added." & vbCrLf & _
              " - Added Privacy Account on User Access." & vbCrLf & _
              "Sep 16, 2015 Version 4.3.6.1 " & vbCrLf & _
              " - CV-Check Posting, corrected concurrency error." & vbCrLf & _
              "Sep 14, 2015 Version 4.3.6.1 " & vbCrLf & _
              " - Head Account modified" & vbCrLf & _
              "Sep 12, 2015 Version 4.3.6.1 " & vbCrLf & _
              " - Import to Transaction, modified" & vbCrLf & _
              " - allowed negative, add Total Amount." & vbCrLf & _
              "Sep 11, 2015 Version 4.3.6.1 " & vbCrLf & _
              " - ZALVATIA add fines on Loan Selection." & vbCrLf & _
              "Sep 9, 2015 Version 4.3.6.1 " & vbCrLf & _
              " - Change Password modified and enforced ." & vbCrLf & _
              " - and enforced on default password." & vbCrLf & _
              "Sep 4, 2015 Version 4.3.6.0 " & vbCrLf & _
              " - Adjustment Generator, Add damayan member" & vbCrLf & _
              "Sep 3, 2015 Version 4.3.6.0 " & vbCrLf & _
              " - Corrected Sales Journal" & vbCrLf & _
              "Aug 21, 2015 Version 4.3.6.0 " & vbCrLf & _
              " - Import To Transaction 2" & vbCrLf & _
              "Aug 19, 2015 Version 4.3.6.0 " & vbCrLf & _
              " - Correction on Savings Interest Transfer" & vbCrLf & _
              " - Account Verification-3 Modified (debit included) " & vbCrLf & _
              "Aug 18, 2015 Version 4.3.6.0 " & vbCrLf & _
              " - Correction on Savings Interest Computation" & vbCrLf & _
              "Aug 17, 2015 Version 4.3.6.0 " & vbCrLf & _
              " - Import To Transaction (ADB)" & vbCrLf & _
              "Aug 13, 2015 Version 4.3.6.0 " & vbCrLf & _
              " - Modified Loan Application" & vbCrLf & _
              " - Override, Principal amount included" & vbCrLf & _
              "Aug 10, 2015 Version 4.3.6.0 " & vbCrLf & _
              " - Adjust Decimal to Interest Rate" & vbCrLf & _
              "Aug 04, 2015 Version 4.3.6.0 " & vbCrLf & _
              " - Account Verification 2" & vbCrLf & _
              " - Adjusted Passbook Printing" & vbCrLf & _
              "July 31, 2015 Version 4.3.6.0 " & vbCrLf & _
              " - Import Amortization modified" & vbCrLf & _
              " - Override Amortization added" & vbCrLf & _
              "July 28, 2015 Version 4.3.6.0 " & vbCrLf & _
              " - Promissory Note Printing" & vbCrLf & _
              "July 27, 2015 Version 4.3.6.0 " & vbCrLf & _
              " - Correction on Statement" & vbCrLf & _
              " - Modified transactions appearance" & vbCrLf & _
              "July 22, 2015 Version 4.3.5.0 " & vbCrLf & _
              " - Replenishment modified" & vbCrLf & _
              " - Collection List Report" & vbCrLf & _
              "July 15, 2015 Version 4.3.5.0 " & vbCrLf & _
              " - Collection Summary " & vbCrLf & _
              " - Interest Rebate display on Verifier" & vbCrLf & _
              "July 8, 2015 Version 4.3.5.0 " & vbCrLf & _
              "July 7, 2015 Version 4.3.5.0 " & vbCrLf & _
              "July 12, 2013 Version 4.2.8.6 Updates" & vbCrLf & _
              "> Added DM/CM Daily Report *"

    End Sub

    ''' <summary>
    ''' Wired to the OK button through Handles, so clicking OK is the only path shown here for
    ''' dismissing the dialog. The title-bar close box still works through the form's normal closing
    ''' behavior.
    ''' </summary>
    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        ' Close ends the dialog. A form shown modeless is disposed by Close. A form shown with
        ' ShowDialog is only hidden, so the caller that opened it is responsible for disposing it.
        Me.Close()
    End Sub

End Class
