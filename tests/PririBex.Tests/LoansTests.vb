''' <summary>
''' Transaction > Loans: the loan application screens (amortization, interest, charges, net
''' proceeds, the voucher that releases the loan), the printed application, Loan Closing Status and
''' the menu items. Each test makes its own client and loan (codes with a unique suffix).
''' </summary>
Public Class LoansTests

    ''' <summary>A client and a saved, unposted loan of it; returns idloan.</summary>
    Private Shared Function NewLoan(ByVal amount As Decimal, Optional ByVal released As Boolean = False, Optional ByVal balance As Decimal = 0) As Integer
        Dim code As String = Unique("L")
        Exec("INSERT INTO client (idproject, client_code, account_name, closed) VALUES (@p0,@p1,@p2,0)", ProjectID, code, "LOAN " & code)
        Dim idclient As Object = Scalar("SELECT idclient FROM client WHERE client_code=@p0", code)
        Exec("INSERT INTO loan (idproject, idclient, loan_amount, total_loan_amount, terms, numberpayment, released, posted, loan_balance, date_granted, doc_date) " &
             "VALUES (@p0,@p1,@p2,@p2,12,12,@p3,@p3,@p4,'2026-01-05','2026-01-05')", ProjectID, idclient, amount, released, balance)
        Return CInt(Scalar("SELECT MAX(idloan) FROM loan WHERE idclient=@p0", idclient))
    End Function

    ''' <summary>The Housing screen set up as a user enters a loan: amount, terms, rates.</summary>
    Private Shared Function HousingForm(ByVal idloan As Integer, ByVal amount As String, ByVal rate As String, ByVal terms As String) As frmLoanApplicationHousing
        Dim f As New frmLoanApplicationHousing
        SetField(f, "Loan_ID", idloan)
        SetField(f, "interest_type", "YEAR")
        SetField(f, "terms_type", "MONTH")
        f.TextBoxLoanAmount.Text = amount
        f.TextBoxInterestRate.Text = rate
        f.TextBoxTerms.Text = terms
        f.TextBoxNumberPayment.Text = terms
        f.TextBoxServiceFeeRate.Text = "2"
        f.ComboBoxModePayment.DropDownStyle = ComboBoxStyle.DropDown
        f.ComboBoxModePayment.Text = "MONTHLY"
        f.DateTimePickerDateGranted.Value = #1/5/2026#
        f.DateTimePickerFirstPayment.Value = #2/5/2026#
        f.RadioButtonStraight.Checked = True
        f.RadioButtonAddOn1.Checked = True
        f.CheckBoxServiceFeeAmortize.Checked = True
        Return f
    End Function

    <Fact>
    Public Sub StraightAddOnScheduleCarriesPrincipalInterestAndServiceFee()
        EnsureAdmin()
        Dim idloan As Integer = NewLoan(12000D)
        Using f As frmLoanApplicationHousing = HousingForm(idloan, "12000", "12", "12")
            ' The button on the loan tab creates the schedule.
            CallPrivate(f, "CalculateAmortization")
            ' 12,000 at 12% a year for 12 months: 1,440 interest, 2% fee 240; 1,000 + 120 + 20 a month.
            Assert.Equal(1440.0, CDbl(CallPrivate(f, "Compute_TotalInterest")), 2)
            Assert.Equal(1140D, CDec(f.TextBoxAmortization.Text))
            Assert.Equal(13680D, CDec(f.TextBoxTotalLoanAmount.Text))
        End Using
        Assert.Equal(13L, CLng(Scalar("SELECT COUNT(*) FROM amort WHERE idloan=@p0", idloan)))
        Assert.Equal(12000D, CDec(Scalar("SELECT SUM(principal) FROM amort WHERE idloan=@p0", idloan)))
        Assert.Equal(1440D, CDec(Scalar("SELECT SUM(interest) FROM amort WHERE idloan=@p0", idloan)))
        Assert.Equal(240D, CDec(Scalar("SELECT SUM(service) FROM amort WHERE idloan=@p0", idloan)))
        Assert.Equal(13680D, CDec(Scalar("SELECT balance FROM amort WHERE idloan=@p0 AND pay_order=0", idloan)))
    End Sub

    ''' <summary>
    ''' Import Amortization on Loan Application - With Share: a file whose third line has a
    ''' principal that is no number stops the import, and the loan's schedule shows its amounts as
    ''' before (none zeroed, none half taken from the file).
    ''' </summary>
    <Fact>
    Public Sub FailedImportLeavesTheScheduleAsItWas()
        EnsureAdmin()
        Dim main As MDIParent1 = MainWindow()
        Dim idloan As Integer = NewLoan(12000D)
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), Unique("amort") & ".txt")
        IO.File.WriteAllText(file, String.Join(vbCrLf, {"2026-01-05" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & "12240",
                                                       "2026-02-05" & vbTab & "1000" & vbTab & "122.40" & vbTab & "20" & vbTab & "1142.40" & vbTab & "11240",
                                                       "2026-03-05" & vbTab & "x" & vbTab & "112.40" & vbTab & "20" & vbTab & "1132.40" & vbTab & "10240"}) & vbCrLf)
        Try
            Dim f As Form = OpenLoanScreen(main, "LoanApplicationWithShareToolStripMenuItem_Click", "Loan Application - With Share")
            CType(Field(f, "TextBoxShare"), TextBox).Text = "0"
            CType(Field(f, "TextBoxSavings"), TextBox).Text = "0"
            CreateSchedule(f, idloan, True, False)
            Dim t As DataTable = CType(Field(f, "myDataSetAmortization"), DataSet).Tables(0)
            Dim amounts = Function() String.Join(";", t.Rows.Cast(Of DataRow).Select(Function(r) String.Join(",", {r("principal"), r("interest"), r("service"), r("amount"), r("balance")})))
            Dim before As String = amounts()
            Assert.True(13 = t.Rows.Count, MessagesText())
            OnDialog(Of frmImportAmortization)(Sub(d)
                                                   Dim columns As NumericUpDown() = {d.NumericUpDownDatePayment, d.NumericUpDownPrincipal, d.NumericUpDownInterest, d.NumericUpDownServiceFee, d.NumericUpDownAmortization, d.NumericUpDownBalance}
                                                   For i As Integer = 0 To columns.Length - 1
                                                       columns(i).Value = i
                                                   Next
                                                   d.CheckBoxIncludeDate.Checked = False
                                                   d.CheckBoxIncludeServiceFee.Checked = True
                                                   OpenFile(d.OpenFileDialog1, file)
                                                   d.ButtonImportAmortization.PerformClick()
                                                   If d.Visible Then d.Close()
                                               End Sub)
            Messages.Clear()
            Raise(f, "ButtonCalculateAmort_Click")
            Dim after As String = amounts()
            Assert.Contains("principal", MessagesText())
            Assert.True(before = after, MessagesText() & vbLf & after)
        Finally
            CloseChildren(main)
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub HousingApplicationIsEnteredSavedAndScheduled()
        EnsureAdmin()
        Dim code As String = Unique("H")
        Exec("INSERT INTO client (idproject, client_code, account_name, closed) VALUES (@p0,@p1,@p2,0)", ProjectID, code, "HOUSING " & code)
        Dim docno As String = Unique("LA")
        Exec("INSERT INTO doc_num (idproject, iddoc_type, doc_num, used) VALUES (@p0,@p1,@p2,0)", ProjectID, GetDocTypeID("LOAN APPLICATION"), docno)
        Dim iddoc As String = CStr(Scalar("SELECT iddoc_num FROM doc_num WHERE doc_num=@p0", docno))
        Using f As New frmLoanApplicationHousing
            f.Show()
            Pump(1500)
            ' Add New: the starting number and the unused loan number the user picks.
            f.TextBoxStartingNumber.Text = docno
            SetField(f, "StartingNumber_iddoc_num", iddoc)
            OnDialog(Of frmSelectDocumentUnused)(Sub(d)
                                                     ' The list fills on Shown: wait for the number (at most 4 s).
                                                     For n As Integer = 1 To 20
                                                         Pump(200)
                                                         If d.DataGridView.Rows.Cast(Of DataGridViewRow).Any(Function(r) CStr(r.Cells("doc_num1").Value) = docno) Then Exit For
                                                     Next
                                                     For Each r As DataGridViewRow In d.DataGridView.Rows
                                                         If CStr(r.Cells("doc_num1").Value) = docno Then d.DataGridView.CurrentCell = r.Cells("doc_num1")
                                                     Next
                                                     d.ButtonSelect.PerformClick()
                                                 End Sub)
            Raise(f, "ButtonAdd_Click")
            Pump(300)
            Assert.True(CType(Field(f, "myDataSetLoan"), DataSet).Tables(0).Rows.Count > 0, MessagesText())
            Dim loanRow As DataRow = CType(Field(f, "myDataSetLoan"), DataSet).Tables(0).Rows(0)
            Assert.Equal(docno, CStr(loanRow("doc_num")))
            Assert.True(CBool(Scalar("SELECT used FROM doc_num WHERE iddoc_num=@p0", iddoc)), "used")
            ' The client, then amount, terms and rates as typed.
            AnswerPicker(Of frmSelectClient)("HOUSING " & code)
            Raise(f, "ButtonSelectClient_Click")
            Assert.Equal(code, CStr(loanRow("client_code")))
            SetField(f, "interest_type", "YEAR")
            SetField(f, "terms_type", "MONTH")
            f.TextBoxLoanAmount.Text = "12000"
            f.TextBoxTerms.Text = "12"
            f.TextBoxNumberPayment.Text = "12"
            f.TextBoxInterestRate.Text = "12"
            f.TextBoxServiceFeeRate.Text = "2"
            f.ComboBoxModePayment.DropDownStyle = ComboBoxStyle.DropDown
            f.ComboBoxModePayment.Text = "MONTHLY"
            f.RadioButtonStraight.Checked = True
            f.RadioButtonAddOn1.Checked = True
            f.CheckBoxServiceFeeAmortize.Checked = True
            ' What leaving each box writes to the bound loan row in .NET (Mono's Validate does not).
            loanRow("loan_amount") = 12000D
            loanRow("terms") = 12
            loanRow("numberpayment") = 12
            loanRow("interest_rate") = 12D
            loanRow("service_rate") = 2D
            Raise(f, "ButtonSave_Click")
            Dim idloan As Integer = CInt(Field(f, "Loan_ID"))
            Assert.True(idloan > 0, MessagesText())
            Assert.Equal(12000D, CDec(Scalar("SELECT loan_amount FROM loan WHERE idloan=@p0", idloan)))
            ' Create Amortization on the loan tab: the schedule is saved and shown on its tab.
            Raise(f, "ButtonCalculateAmort2_Click")
            Assert.Equal(13L, CLng(Scalar("SELECT COUNT(*) FROM amort WHERE idloan=@p0", idloan)))
            Assert.Equal(12000D, CDec(f.TextBoxTotalPrincipal.Text))
            Assert.Equal(1440D, CDec(f.TextBoxTotalInterest.Text))
            f.Close()
        End Using
    End Sub

    ''' <summary>The menu item that opens each loan screen, by the screen's caption.</summary>
    Private Shared ReadOnly MenuItemOf As New Dictionary(Of String, String) From {
        {"Loan Application", "LoanApplicationToolStripMenuItem_Click_Menu"},
        {"Loan Application - Straight", "LoanApplicationToolStripMenuItem_Click_Menu"},
        {"Loan Application New", "LoanApplicationToolStripMenuItem_Click_Menu"},
        {"Loan Application - 2", "LoanApplication2ToolStripMenuItem_Click"},
        {"Loan Application - Restructure", "LoanApplicationRestructureToolStripMenuItem_Click"},
        {"Loan Application - Restructure 2", "LoanApplicationRestructureToolStripMenuItem_Click"},
        {"Loan Application - Restructure Straight", "LoanApplicationRestructureToolStripMenuItem_Click"},
        {"Loan Application - DM/CM Straight", "LoanApplicationCMDMToolStripMenuItem_Click"},
        {"Loan Application - ZALVATIA", "LoanApplicationCMDMToolStripMenuItem_Click"},
        {"Loan Application - ZALVATIA 2", "LoanApplicationCMDMToolStripMenuItem_Click"},
        {"Loan Application - Modified Interest", "LoanApplicationModifiedToolStripMenuItem_Click"},
        {"Loan Application - With Benefits Deduction", "LoanApplicationWithBenefitsToolStripMenuItem_Click"},
        {"Loan Application - With Share", "LoanApplicationWithShareToolStripMenuItem_Click"},
        {"Loan Application - Housing", "LoanApplicationHousingToolStripMenuItem_Click"},
        {"Loan Application - Car", "LoanApplicationCarToolStripMenuItem_Click"}}

    ''' <summary>The menu options that pick the version of a screen a menu item opens (at the start, only Restructure 2 and ZALVATIA 2 are on).</summary>
    Private Const VersionOptions As String = "('Loan Application - Straight','Loan Application - Restructure Straight','Loan Application - DM/CM Straight','Loan Application New','Loan Application - Restructure 2','Loan Application - ZALVATIA 2')"

    ''' <summary>
    ''' A loan screen opened by its menu item, the option of its own caption on and the other version
    ''' options off; With Share's share and savings boxes set to 0.
    ''' </summary>
    Private Shared Function OpenVersion(ByVal main As MDIParent1, ByVal caption As String) As Form
        Exec("UPDATE menu_options SET accessibility=(menu_name=@p0) WHERE menu_name IN " & VersionOptions, caption)
        Dim f As Form = OpenLoanScreen(main, MenuItemOf(caption), caption)
        If TypeOf f Is frmLoanApplicationWithShare Then
            CType(Field(f, "TextBoxShare"), TextBox).Text = "0"
            CType(Field(f, "TextBoxSavings"), TextBox).Text = "0"
        End If
        Return f
    End Function

    ''' <summary>Closes the screens and puts the version options back as they were at the start.</summary>
    Private Shared Sub CloseVersions(ByVal main As MDIParent1)
        Exec("UPDATE menu_options SET accessibility=(menu_name IN ('Loan Application - Restructure 2','Loan Application - ZALVATIA 2')) WHERE menu_name IN " & VersionOptions)
        CloseChildren(main)
    End Sub

    ''' <summary>Create Amortization again (on some screens one handler serves it and Import Amortization).</summary>
    Private Shared Sub CreateAgain(ByVal f As Form)
        Raise(f, If(f.GetType().GetMethod("ButtonCalculateAmort2_Click", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic) Is Nothing, "ButtonCalculateAmort_Click", "ButtonCalculateAmort2_Click"))
    End Sub

    ''' <summary>A loan's schedule: payments, first payment date, principal, interest, service and last balance ("" if none).</summary>
    Private Shared Function Schedule(ByVal idloan As Integer) As String
        Return Scalar("SELECT CONCAT(SUM(pay_order>0),' ',MIN(IF(pay_order>0,date_payment,NULL)),' ',ROUND(SUM(principal),2),' ',ROUND(SUM(interest),2),' ',ROUND(SUM(service),2),' ',ROUND(MIN(balance),2)) FROM amort WHERE idloan=@p0", idloan) & ""
    End Function

    ''' <summary>
    ''' Diminishing, 12,000 at 12% a year over 12 months with the 2% fee amortized: the balance starts
    ''' at 12,240 and each payment takes its principal and its fee off it, so the loan is paid once,
    ''' the 240 fee once and the balance ends at 0, monthly (1% a month on 12,240, 11,220, ... 1,020
    ''' = 795.60 interest) and semi-monthly alike; monthly and quarterly, the first payment falls on
    ''' the first payment date.
    ''' </summary>
    <Fact>
    Public Sub DiminishingScheduleBillsTheFeeOnceFromTheFirstPaymentDate()
        EnsureAdmin()
        Dim main As MDIParent1 = MainWindow()
        Dim want As New List(Of String), got As New List(Of String)
        Try
            For Each caption As String In {"Loan Application - Car", "Loan Application - With Benefits Deduction", "Loan Application - With Share",
                                           "Loan Application - Housing", "Loan Application - Straight", "Loan Application - Restructure Straight",
                                           "Loan Application - 2", "Loan Application - Restructure 2", "Loan Application - Restructure",
                                           "Loan Application - DM/CM Straight", "Loan Application New"}
                Dim idloan As Integer = NewLoan(12000D)
                Dim f As Form = OpenVersion(main, caption)
                Messages.Clear()
                CreateSchedule(f, idloan, True, False)
                ' Mode, payments, the schedule as Schedule gives it (* is not checked).
                For Each run As String() In {New String() {"MONTHLY", "12", "12 2026-02-05 12000.00 795.60 240.00 0.00"},
                                             New String() {"SEMI-MONTHLY", "24", "24 * 12000.00 765.00 240.00 0.00"},
                                             New String() {"QUARTERLY", "4", "4 2026-02-05 * * * *"}}
                    If run(0) <> "MONTHLY" Then
                        CType(Field(f, "ComboBoxModePayment"), ComboBox).Text = run(0)
                        CType(Field(f, "TextBoxNumberPayment"), TextBox).Text = run(1)
                        Messages.Clear()
                        CreateAgain(f)
                    End If
                    Dim expected As String() = run(2).Split(" "c)
                    want.Add(caption & " " & run(0) & ": " & run(2) & " " & caption & ": Amortization created successfully.")
                    got.Add(caption & " " & run(0) & ": " & String.Join(" ", Schedule(idloan).Split(" "c).Select(Function(v, i) If(expected(i) = "*", "*", v))) & " " & MessagesText())
                Next
                CloseChildren(main)
            Next
        Finally
            CloseVersions(main)
        End Try
        Assert.Equal(String.Join(vbLf, want), String.Join(vbLf, got))
    End Sub

    ''' <summary>
    ''' A schedule, straight or diminishing, has 12 payments from the first payment date; Create
    ''' Amortization again with the interest rate box emptied fails and leaves it as it was.
    ''' </summary>
    <Fact>
    Public Sub ScheduleStaysWhenARerunCannotReadTheRate()
        EnsureAdmin()
        Dim main As MDIParent1 = MainWindow()
        Dim want As New List(Of String), got As New List(Of String)
        Try
            For Each caption As String In {"Loan Application - Car", "Loan Application - With Benefits Deduction", "Loan Application - With Share",
                                           "Loan Application - Housing", "Loan Application - Straight", "Loan Application - Restructure Straight"}
                For Each diminishing As Boolean In {False, True}
                    Dim idloan As Integer = NewLoan(12000D)
                    Dim f As Form = OpenVersion(main, caption)
                    CreateSchedule(f, idloan, diminishing, Not diminishing)
                    Dim made As String = Schedule(idloan)
                    CType(Field(f, "TextBoxInterestRate"), TextBox).Text = ""
                    Messages.Clear()
                    CreateAgain(f)
                    Dim label As String = caption & If(diminishing, " diminishing: ", " straight: ")
                    want.Add(label & "12 2026-02-05 kept")
                    got.Add(label & String.Join(" ", made.Split(" "c).Take(2)) & If(Schedule(idloan) = made, " kept", " now " & Schedule(idloan) & " " & MessagesText()))
                    CloseChildren(main)
                Next
            Next
        Finally
            CloseVersions(main)
        End Try
        Assert.Equal(String.Join(vbLf, want), String.Join(vbLf, got))
    End Sub

    ''' <summary>
    ''' Straight, 12,000 with the 2% fee amortized: deducted in advance over 12 months the rows pay the
    ''' loan and the 240 fee once (the balance starts at 12,240) and the loan's amortization is 1,020
    ''' with its 20 fee; added on at 12% a year, 10 months
    ''' bill 1,200 interest (10/12 of a year, not 0.83) and a 1-year term paid monthly bills 1,440,
    ''' as 1% a month over 12 months does; on every loan screen.
    ''' </summary>
    <Fact>
    Public Sub StraightScheduleBillsTheFeeOnceAndTheInterestOfItsTerm()
        EnsureAdmin()
        Dim main As MDIParent1 = MainWindow()
        Dim want As New List(Of String), got As New List(Of String)
        Try
            For Each caption As String In MenuItemOf.Keys
                Dim idloan As Integer = NewLoan(12000D)
                Dim f As Form = OpenVersion(main, caption)
                Messages.Clear()
                CreateSchedule(f, idloan, False, False)
                ' Interest, terms type, terms, payments, the schedule as Schedule gives it, rate a month
                ' (1%) instead of a year (12%).
                For Each run As String() In {New String() {"deducted", "MONTH", "12", "12", "12 2026-02-05 12000.00 0.00 240.00 0.00 1020.00", ""},
                                             New String() {"add-on", "MONTH", "10", "10", "10 2026-02-05 12000.00 1200.00 240.00 0.00", ""},
                                             New String() {"add-on", "YEAR", "1", "12", "12 2026-02-05 12000.00 1440.00 240.00 0.00", ""},
                                             New String() {"add-on", "MONTH", "12", "12", "12 2026-02-05 12000.00 1440.00 240.00 0.00", "MONTH"}}
                    If run(0) = "add-on" Then
                        CType(Field(f, "RadioButtonAddOn1"), RadioButton).Checked = True
                        SetField(f, "terms_type", run(1))
                        CType(Field(f, "TextBoxTerms"), TextBox).Text = run(2)
                        CType(Field(f, "TextBoxNumberPayment"), TextBox).Text = run(3)
                        If run(5) = "MONTH" Then
                            SetField(f, "interest_type", "MONTH")
                            CType(Field(f, "TextBoxInterestRate"), TextBox).Text = "1"
                        End If
                        Messages.Clear()
                        CreateAgain(f)
                    End If
                    Dim label As String = caption & " " & run(0) & " " & run(2) & " " & run(1) & If(run(5) = "", ": ", " at 1% a month: ")
                    want.Add(label & run(4) & " " & caption & ": Amortization created successfully.")
                    got.Add(label & Schedule(idloan) & If(run(0) = "deducted", " " & CStr(Scalar("SELECT ROUND(amortization,2) FROM loan WHERE idloan=@p0", idloan)), "") & " " & MessagesText())
                Next
                CloseChildren(main)
            Next
        Finally
            CloseVersions(main)
        End Try
        Assert.Equal(String.Join(vbLf, want), String.Join(vbLf, got))
    End Sub

    ''' <summary>
    ''' A 12-month term paid quarterly, semi-annually or annually is one payment a quarter, a half
    ''' year or a year: 4, 2 and 1 payments (not 48, 24 and 12).
    ''' </summary>
    <Fact>
    Public Sub PaymentCountOfAMonthTermIsOneAQuarterHalfYearOrYear()
        EnsureAdmin()
        Dim main As MDIParent1 = MainWindow()
        Dim want As New List(Of String), got As New List(Of String)
        Try
            For Each caption As String In {"Loan Application - With Benefits Deduction", "Loan Application - With Share", "Loan Application - 2",
                                           "Loan Application - Housing", "Loan Application - Straight", "Loan Application - Restructure Straight",
                                           "Loan Application", "Loan Application - DM/CM Straight", "Loan Application - Modified Interest",
                                           "Loan Application - Car", "Loan Application - ZALVATIA", "Loan Application - ZALVATIA 2"}
                Dim f As Form = OpenVersion(main, caption)
                SetField(f, "terms_type", "MONTH")
                CType(Field(f, "TextBoxTerms"), TextBox).Text = "12"
                Dim mode As ComboBox = CType(Field(f, "ComboBoxModePayment"), ComboBox)
                mode.DropDownStyle = ComboBoxStyle.DropDown
                For Each run As String In {"QUARTERLY 4", "SEMI-ANNUAL 2", "ANNUAL 1"}
                    mode.Text = run.Split(" "c)(0)
                    CallPrivate(f, "Calculate_NumberPayment")
                    want.Add(caption & " " & run)
                    got.Add(caption & " " & mode.Text & " " & CType(Field(f, "TextBoxNumberPayment"), TextBox).Text)
                Next
                CloseChildren(main)
            Next
        Finally
            CloseVersions(main)
        End Try
        Assert.Equal(String.Join(vbLf, want), String.Join(vbLf, got))
    End Sub

    ''' <summary>The lump sum picked from the screen's own payment-mode list is one payment.</summary>
    <Fact>
    Public Sub LumpSumPickedFromThePaymentModeListIsOnePayment()
        EnsureAdmin()
        Dim main As MDIParent1 = MainWindow()
        Try
            Dim f As Form = OpenVersion(main, "Loan Application - Straight")
            SetField(f, "terms_type", "MONTH")
            CType(Field(f, "TextBoxTerms"), TextBox).Text = "12"
            Dim mode As ComboBox = CType(Field(f, "ComboBoxModePayment"), ComboBox)
            mode.SelectedIndex = mode.FindString("LUMP")
            CallPrivate(f, "Calculate_NumberPayment")
            Assert.Equal("LUMPSUM 1", mode.Text & " " & CType(Field(f, "TextBoxNumberPayment"), TextBox).Text)
        Finally
            CloseVersions(main)
        End Try
    End Sub

    ''' <summary>
    ''' A daily term of 1,000 days, shown with its digit grouping ("1,000.00"), gives 1,000 daily
    ''' payments, not 1, on every loan screen.
    ''' </summary>
    <Fact>
    Public Sub DailyPaymentCountReadsAGroupedTermOfDays()
        EnsureAdmin()
        Dim main As MDIParent1 = MainWindow()
        Dim want As New List(Of String), got As New List(Of String)
        Try
            For Each caption As String In MenuItemOf.Keys
                Dim f As Form = OpenVersion(main, caption)
                SetField(f, "terms_type", "DAY")
                CType(Field(f, "TextBoxTerms"), TextBox).Text = "1,000.00"
                Dim mode As ComboBox = CType(Field(f, "ComboBoxModePayment"), ComboBox)
                mode.DropDownStyle = ComboBoxStyle.DropDown
                mode.Text = "DAILY"
                CallPrivate(f, "Calculate_NumberPayment")
                want.Add(caption & " 1000")
                got.Add(caption & " " & CType(Field(f, "TextBoxNumberPayment"), TextBox).Text)
                CloseChildren(main)
            Next
        Finally
            CloseVersions(main)
        End Try
        Assert.Equal(String.Join(vbLf, want), String.Join(vbLf, got))
    End Sub

    ''' <summary>
    ''' On a term in years, picking a payment mode while the terms box is blank, or leaving the box
    ''' blank or holding only a point, throws nothing, on every loan screen.
    ''' </summary>
    <Fact>
    Public Sub BlankOrPointTermsThrowNothing()
        EnsureAdmin()
        Dim main As MDIParent1 = MainWindow()
        Dim want As New List(Of String), got As New List(Of String)
        Dim hidden As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        Try
            For Each caption As String In MenuItemOf.Keys
                Dim f As Form = OpenVersion(main, caption)
                ' As while a point is being typed: the box is not formatted as the text changes.
                If f.GetType().GetField("decimal_point", hidden) IsNot Nothing Then SetField(f, "decimal_point", True)
                SetField(f, "terms_type", "YEAR")
                Dim mode As ComboBox = CType(Field(f, "ComboBoxModePayment"), ComboBox)
                mode.DropDownStyle = ComboBoxStyle.DropDown
                ' A blank box with each payment mode picked, then a box holding only a point left.
                For Each run As String In {"DAILY", "MONTHLY", "SEMI-MONTHLY", "WEEKLY", "QUARTERLY", "."}
                    Dim result As String = "no error"
                    Try
                        CType(Field(f, "TextBoxTerms"), TextBox).Text = If(run = ".", ".", "")
                        If run <> "." Then
                            mode.Text = run
                            Raise(f, "ComboBoxModePayment_SelectedIndexChanged")
                        End If
                        If f.GetType().GetMethod("TextBoxTerms_LostFocus", hidden) IsNot Nothing Then Raise(f, "TextBoxTerms_LostFocus")
                    Catch ex As Exception
                        result = ex.GetBaseException().GetType().Name
                    End Try
                    want.Add(caption & " " & run & ": no error")
                    got.Add(caption & " " & run & ": " & result)
                Next
                CloseChildren(main)
            Next
        Finally
            CloseVersions(main)
        End Try
        Assert.Equal(String.Join(vbLf, want), String.Join(vbLf, got))
    End Sub

    ''' <summary>
    ''' Net Proceeds > Compute books a flat charge of the loan's charges type (150, no percentage, no
    ''' interest rate) at its amount when the loan's account has no interest or service account, after
    ''' a charge whose account has no name, on every loan screen.
    ''' </summary>
    <Fact>
    Public Sub ComputeBooksAFlatChargeAtItsAmount()
        EnsureAdmin()
        Dim main As MDIParent1 = MainWindow()
        Dim want As New List(Of String), got As New List(Of String)
        Try
            For Each caption As String In MenuItemOf.Keys
                Dim code As String = Unique("F")
                Exec("INSERT INTO gl4 (idproject, gl4_code, gl4_name, debit) VALUES (@p0,@p1,@p1,1)", ProjectID, code & "C")
                Dim charge As Object = Scalar("SELECT idgl4 FROM gl4 WHERE gl4_code=@p0", code & "C")
                Exec("INSERT INTO gl4 (idproject, gl4_code, gl4_name, debit, subsidiary) VALUES (@p0,@p1,@p1,1,1)", ProjectID, code & "L")
                Dim account As Object = Scalar("SELECT idgl4 FROM gl4 WHERE gl4_code=@p0", code & "L")
                Exec("INSERT INTO loan_charges_type (loan_charges_type, idgl4, interest_rate, interest_type, terms, terms_type, service_rate) VALUES (@p0,@p1,12,'YEAR',12,'MONTH',0)", code, account)
                Dim charges As Object = Scalar("SELECT MAX(idloan_charges_type) FROM loan_charges_type")
                ' First a charge whose account is gone (no gl4 row, so no account name): it stops nothing.
                Exec("INSERT INTO loan_charges (idloan_charges_type, idgl4, percent, percentage, amount, debit, net_proceed) SELECT @p0, MAX(idgl4) + 1000, 0, 0, 0, 0, 1 FROM gl4", charges)
                Exec("INSERT INTO loan_charges (idloan_charges_type, idgl4, percent, percentage, amount, debit, net_proceed) VALUES (@p0,@p1,0,0,150,0,1)", charges, charge)
                Dim idloan As Integer = NewLoan(12000D)
                Exec("UPDATE loan SET idgl4=@p1, idloan_charges_type=@p2, interest_rate=12, service_rate=0, service_amount=0, idusers=@p3, " &
                     "first_paydate='2026-02-05', maturity='2027-01-05', date_created=NOW() WHERE idloan=@p0", idloan, account, charges, gsUserID)
                Dim f As Form = OpenVersion(main, caption)
                SetLoanID(f, idloan)
                CallPrivate(f, "RefreshLoan")
                Messages.Clear()
                Raise(f, "ButtonCompute_Click")
                want.Add(caption & ": 150.00")
                got.Add(caption & ": " & CStr(Scalar("SELECT ROUND(SUM(credit),2) FROM trandet_netproceed WHERE idloan=@p0 AND idgl4=@p1", idloan, charge) & "") & If(MessagesText() = "", "", " " & MessagesText()))
                CloseChildren(main)
            Next
        Finally
            CloseVersions(main)
        End Try
        Assert.Equal(String.Join(vbLf, want), String.Join(vbLf, got))
    End Sub

    ''' <summary>
    ''' Net Proceeds > Compute a second time, on every screen with Compute, books the principal and the
    ''' flat charge of the loan's charges type once, not twice, and says nothing; a line of another
    ''' loan booked before with Outstanding Loan does not stop the first Compute; after Delete All,
    ''' Compute books the lines again.
    ''' </summary>
    <Fact>
    Public Sub ComputeAgainBooksTheNetProceedsOnce()
        EnsureAdmin()
        Dim main As MDIParent1 = MainWindow()
        Dim want As New List(Of String), got As New List(Of String)
        Try
            For Each caption As String In MenuItemOf.Keys
                Dim code As String = Unique("W")
                Exec("INSERT INTO gl4 (idproject, gl4_code, gl4_name, debit) VALUES (@p0,@p1,@p1,1)", ProjectID, code & "C")
                Exec("INSERT INTO gl4 (idproject, gl4_code, gl4_name, debit, subsidiary) VALUES (@p0,@p1,@p1,1,1)", ProjectID, code & "L")
                Dim account As Object = Scalar("SELECT idgl4 FROM gl4 WHERE gl4_code=@p0", code & "L")
                Exec("INSERT INTO loan_charges_type (loan_charges_type, idgl4, interest_rate, interest_type, terms, terms_type, service_rate) VALUES (@p0,@p1,12,'YEAR',12,'MONTH',0)", code, account)
                Dim charges As Object = Scalar("SELECT MAX(idloan_charges_type) FROM loan_charges_type")
                Exec("INSERT INTO loan_charges (idloan_charges_type, idgl4, percent, percentage, amount, debit, net_proceed) SELECT @p0, idgl4, 0, 0, 150, 0, 1 FROM gl4 WHERE gl4_code=@p1", charges, code & "C")
                Dim idloan As Integer = NewLoan(12000D)
                Exec("UPDATE loan SET idgl4=@p1, idloan_charges_type=@p2, interest_rate=12, service_rate=0, service_amount=0, idusers=@p3, " &
                     "first_paydate='2026-02-05', maturity='2027-01-05', date_created=NOW() WHERE idloan=@p0", idloan, account, charges, gsUserID)
                ' Outstanding Loan: the client's released loan on the same account is paid out of these proceeds.
                Exec("INSERT INTO trandet_netproceed (idloan, idgl4, idloan_previous, credit) VALUES (@p0,@p1,@p2,500)", idloan, account, NewLoan(500D, True, 500D))
                Dim lines As String = "SELECT CONCAT(COUNT(*),' lines') FROM trandet_netproceed WHERE idloan=@p0"
                Dim f As Form = OpenVersion(main, caption)
                SetLoanID(f, idloan)
                CallPrivate(f, "RefreshLoan")
                Messages.Clear()
                Raise(f, "ButtonCompute_Click")
                Raise(f, "ButtonCompute_Click")
                Dim twice As String = CStr(Scalar(lines, idloan)) & If(MessagesText() = "", "", " " & MessagesText())
                Raise(f, "ButtonDeleteAll_Click")
                Raise(f, "ButtonCompute_Click")
                want.Add(caption & ": 3 lines; after Delete All: 2 lines")
                got.Add(caption & ": " & twice & "; after Delete All: " & CStr(Scalar(lines, idloan)))
                CloseChildren(main)
            Next
        Finally
            CloseVersions(main)
        End Try
        Assert.Equal(String.Join(vbLf, want), String.Join(vbLf, got))
    End Sub

    <Fact>
    Public Sub TotalInterestFollowsTheRateAndTermUnits()
        EnsureAdmin()
        Using f As frmLoanApplicationHousing = HousingForm(0, "100000", "12", "90")
            ' A yearly rate over days uses a 360-day year: 100,000 x 12% x 90/360.
            SetField(f, "terms_type", "DAY")
            Assert.Equal(3000.0, CDbl(CallPrivate(f, "Compute_TotalInterest")), 2)
            ' Months count as twelfths of a year: 18 months = 1.5 years.
            SetField(f, "terms_type", "MONTH")
            f.TextBoxTerms.Text = "18"
            Assert.Equal(18000.0, CDbl(CallPrivate(f, "Compute_TotalInterest")), 2)
            ' A monthly rate applies per month.
            SetField(f, "interest_type", "MONTH")
            f.TextBoxInterestRate.Text = "2"
            f.TextBoxTerms.Text = "6"
            Assert.Equal(12000.0, CDbl(CallPrivate(f, "Compute_TotalInterest")), 2)
            ' Nothing entered yet: no interest rather than an error.
            f.TextBoxLoanAmount.Text = ""
            Assert.Equal(0.0, CDbl(CallPrivate(f, "Compute_TotalInterest")), 2)
        End Using
    End Sub

    <Fact>
    Public Sub NetProceedsAreDebitsLessChargesTakenFromTheLoan()
        EnsureAdmin()
        Using f As frmLoanApplicationHousing = HousingForm(0, "12000", "12", "12")
            Dim ds As DataSet = CType(Field(f, "myDataSetTranDet"), DataSet)
            ds.Tables.Clear()
            Dim t As DataTable = ds.Tables.Add("trandet")
            t.Columns.Add("debit", GetType(Decimal))
            t.Columns.Add("credit", GetType(Decimal))
            t.Rows.Add(13440D, 0D)      ' the loan account, with add-on interest
            t.Rows.Add(0D, 1440D)       ' interest
            t.Rows.Add(0D, 240D)        ' service fee
            t.Rows.Add(0D, 1500.5D)     ' an outstanding loan paid from the proceeds
            CallPrivate(f, "RefreshTotals")
            Assert.Equal(13440D, CDec(f.TextBoxTotalDebit.Text))
            Assert.Equal(3180.5D, CDec(f.TextBoxTotalCredit.Text))
            Assert.Equal(10259.5D, CDec(f.TextBoxNetProceeds.Text))
        End Using
    End Sub

    ''' <summary>
    ''' Create PDC and Add Check on a 12-payment schedule write one check per payment from payment 1,
    ''' none for 0, and refuse more checks than payments, keeping the checks saved; a Create PDC that
    ''' fails on its first check number (past the Integer range) keeps them too.
    ''' </summary>
    <Fact>
    Public Sub PostDatedChecksPayTheScheduledPaymentsAndNoMore()
        EnsureAdmin()
        Dim main As MDIParent1 = MainWindow()
        Dim checks As String = "SELECT CONCAT(COUNT(*),' ',COUNT(DISTINCT pay_no),' ',MIN(pay_no),' ',MAX(pay_no),' ',MIN(check_date),' ',SUM(check_amount=0)) FROM pdc WHERE idloan=@p0"
        Dim want As New List(Of String), got As New List(Of String)
        Try
            For Each caption As String In {"Loan Application - Housing", "Loan Application - DM/CM Straight", "Loan Application - Modified Interest",
                                            "Loan Application - Restructure Straight", "Loan Application - Restructure", "Loan Application - Restructure 2",
                                            "Loan Application - With Share", "Loan Application - Car", "Loan Application", "Loan Application New",
                                            "Loan Application - With Benefits Deduction", "Loan Application - ZALVATIA", "Loan Application - ZALVATIA 2"}
                Dim idloan As Integer = NewLoan(12000D)
                Dim f As Form = OpenVersion(main, caption)
                CreateSchedule(f, idloan, False, True)
                Dim boxes As String() = {"TextBoxCheckNumberPDC", "1001", "TextBoxBankAccount", "123-456", "TextBoxBankName", "BANK"}
                For i As Integer = 0 To boxes.Length - 1 Step 2
                    CType(Field(f, boxes(i)), TextBox).Text = boxes(i + 1)
                Next
                ' Button, checks to issue, the checks saved after it (checks, payments, first and last, first date, of 0).
                For Each job As String() In {New String() {"ButtonCreatePDC_Click", "12", "12 12 1 12 2026-02-05 0"},
                                             New String() {"ButtonCreatePDC_Click", "13", "12 12 1 12 2026-02-05 0 refused"},
                                             New String() {"ButtonAddCheck_Click", "1", "12 12 1 12 2026-02-05 0 refused"},
                                             New String() {"ButtonCreatePDC_Click", "10", "10 10 1 10 2026-02-05 0"},
                                             New String() {"ButtonAddCheck_Click", "3", "10 10 1 10 2026-02-05 0 refused"},
                                             New String() {"ButtonAddCheck_Click", "2", "12 12 1 12 2026-02-05 0"},
                                             New String() {"ButtonCreatePDC_Click", "10", "12 12 1 12 2026-02-05 0", "3000000000"}}
                    Messages.Clear()
                    If job.Length > 3 Then CType(Field(f, "TextBoxCheckNumberPDC"), TextBox).Text = job(3)
                    CType(Field(f, "TextBoxNumberCheckToIssue"), TextBox).Text = job(1)
                    Raise(f, job(0))
                    Dim refused As Boolean = MessagesText().Contains("Number of checks is more than amortization.")
                    want.Add(caption & " " & job(0) & " " & job(1) & ": " & job(2))
                    got.Add(caption & " " & job(0) & " " & job(1) & ": " & Scalar(checks, idloan) & If(refused, " refused", ""))
                Next
                CloseChildren(main)
            Next
        Finally
            CloseVersions(main)
        End Try
        Assert.Equal(String.Join(vbLf, want), String.Join(vbLf, got))
    End Sub

    ''' <summary>
    ''' A post-dated check's principal cell cleared in the grid and left counts as 0: the check
    ''' amount is the 120 interest of the payment (12,000 at 1% a month, no fee), no error.
    ''' </summary>
    <Fact>
    Public Sub ClearedPostDatedCheckCellCountsAsZero()
        EnsureAdmin()
        Dim main As MDIParent1 = MainWindow()
        Dim want As New List(Of String), got As New List(Of String)
        Try
            For Each caption As String In {"Loan Application - Housing", "Loan Application - DM/CM Straight", "Loan Application - Modified Interest",
                                            "Loan Application - Restructure Straight", "Loan Application - Restructure", "Loan Application - Restructure 2",
                                            "Loan Application - With Share", "Loan Application - Car", "Loan Application", "Loan Application New",
                                            "Loan Application - With Benefits Deduction", "Loan Application - ZALVATIA 2", "Loan Application - ZALVATIA"}
                Dim f As Form = OpenVersion(main, caption)
                CreateSchedule(f, NewLoan(12000D), False, True)
                Dim boxes As String() = {"TextBoxCheckNumberPDC", "1001", "TextBoxBankAccount", "123-456", "TextBoxBankName", "BANK", "TextBoxNumberCheckToIssue", "12"}
                For i As Integer = 0 To boxes.Length - 1 Step 2
                    CType(Field(f, boxes(i)), TextBox).Text = boxes(i + 1)
                Next
                Raise(f, "ButtonCreatePDC_Click")
                Dim grid As DataGridView = CType(Field(f, "DataGridViewPDC"), DataGridView)
                Dim result As String
                Try
                    grid.CurrentCell = grid.Rows(0).Cells("principal")
                    grid.CurrentCell.Value = DBNull.Value
                    Raise(f, "DataGridViewPDC_CellEndEdit", New DataGridViewCellEventArgs(grid.CurrentCell.ColumnIndex, 0))
                    result = CDec(grid.Rows(0).Cells("check_amount").Value).ToString("0.00")
                Catch ex As Exception
                    result = If(ex.InnerException, ex).Message
                End Try
                want.Add(caption & ": 120.00")
                got.Add(caption & ": " & result)
                CloseChildren(main)
            Next
        Finally
            CloseVersions(main)
        End Try
        Assert.Equal(String.Join(vbLf, want), String.Join(vbLf, got))
    End Sub

    ''' <summary>
    ''' Loan Application - Housing, Compute: a charge to an account the client already has a register
    ''' for is booked on that register, at its amount.
    ''' </summary>
    <Fact>
    Public Sub HousingComputeBooksAChargeOnTheClientsRegister()
        EnsureAdmin()
        Dim main As MDIParent1 = MainWindow()
        Try
            Dim code As String = Unique("R")
            Exec("INSERT INTO gl4 (idproject, gl4_code, gl4_name, debit, account) VALUES (@p0,@p1,@p1,0,1)", ProjectID, code & "C")
            Dim charge As Object = Scalar("SELECT idgl4 FROM gl4 WHERE gl4_code=@p0", code & "C")
            Exec("INSERT INTO gl4 (idproject, gl4_code, gl4_name, debit, subsidiary) VALUES (@p0,@p1,@p1,1,1)", ProjectID, code & "L")
            Dim account As Object = Scalar("SELECT idgl4 FROM gl4 WHERE gl4_code=@p0", code & "L")
            Exec("INSERT INTO loan_charges_type (loan_charges_type, idgl4, interest_rate, interest_type, terms, terms_type, service_rate) VALUES (@p0,@p1,12,'YEAR',12,'MONTH',0)", code, account)
            Dim charges As Object = Scalar("SELECT MAX(idloan_charges_type) FROM loan_charges_type")
            Exec("INSERT INTO loan_charges (idloan_charges_type, idgl4, percent, percentage, amount, debit, net_proceed) VALUES (@p0,@p1,0,0,150,0,1)", charges, charge)
            Dim idloan As Integer = NewLoan(12000D)
            Exec("UPDATE loan SET idgl4=@p1, idloan_charges_type=@p2, interest_rate=12, service_rate=0, service_amount=0, idusers=@p3, " &
                 "first_paydate='2026-02-05', maturity='2027-01-05', date_created=NOW() WHERE idloan=@p0", idloan, account, charges, gsUserID)
            ' The client's register for the charge's account.
            Exec("INSERT INTO doc_num (idproject, iddoc_type, doc_num, used) VALUES (@p0,1,@p1,1)", ProjectID, code & "D")
            Exec("INSERT INTO account_register (idproject, iddoc_num, doc_date, idgl4, idclient, closed) SELECT @p0, iddoc_num, '2026-01-05', @p1, (SELECT idclient FROM loan WHERE idloan=@p2), 0 FROM doc_num WHERE doc_num=@p3", ProjectID, charge, idloan, code & "D")
            Dim f As Form = OpenLoanScreen(main, "LoanApplicationHousingToolStripMenuItem_Click", "Loan Application - Housing")
            SetField(f, "Loan_ID", idloan)
            CallPrivate(f, "RefreshLoan")
            Messages.Clear()
            Raise(f, "ButtonCompute_Click")
            Dim booked As Object = Scalar("SELECT SUM(credit) FROM trandet_netproceed WHERE idloan=@p0 AND idgl4=@p1 AND idaccount_register IS NOT NULL", idloan, charge)
            Assert.True(Not IsDBNull(booked) AndAlso 150D = CDec(booked), MessagesText())
        Finally
            CloseChildren(main)
        End Try
    End Sub

    ''' <summary>
    ''' Where dates are written day first (en-GB): a monthly schedule, straight or diminishing, still
    ''' falls on the 5th of each month from the first payment date, 5 Feb 2026, to 5 Jan 2027.
    ''' </summary>
    <Fact>
    Public Sub ScheduleDatesDoNotDependOnTheDateOrderOfTheCulture()
        EnsureAdmin()
        Dim main As MDIParent1 = MainWindow()
        Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Dim want As New List(Of String), got As New List(Of String)
        Try
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-GB")
            For Each caption As String In {"Loan Application - Housing", "Loan Application - ZALVATIA 2", "Loan Application - DM/CM Straight",
                                           "Loan Application - ZALVATIA", "Loan Application - Modified Interest", "Loan Application - With Benefits Deduction",
                                           "Loan Application - With Share", "Loan Application - Straight", "Loan Application - Restructure Straight",
                                           "Loan Application New"}
                For Each diminishing As Boolean In {False, True}
                    Dim idloan As Integer = NewLoan(12000D)
                    Dim f As Form = OpenVersion(main, caption)
                    Messages.Clear()
                    CreateSchedule(f, idloan, diminishing, Not diminishing)
                    Dim label As String = caption & If(diminishing, " diminishing: ", " straight: ")
                    want.Add(label & String.Join(" ", Enumerable.Range(0, 12).Select(Function(n) Format(#2/5/2026#.AddMonths(n), "yyyy-MM-dd"))) & " " & caption & ": Amortization created successfully.")
                    got.Add(label & CStr(Scalar("SELECT IFNULL(GROUP_CONCAT(DATE_FORMAT(date_payment,'%Y-%m-%d') ORDER BY pay_order SEPARATOR ' '),'') FROM amort WHERE idloan=@p0 AND pay_order>0", idloan)) & " " & MessagesText())
                    CloseChildren(main)
                Next
            Next
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
            CloseVersions(main)
        End Try
        Assert.Equal(String.Join(vbLf, want), String.Join(vbLf, got))
    End Sub

    <Fact>
    Public Sub ReleaseVoucherMustBalanceBeforeItPosts()
        EnsureAdmin()
        Dim cv As String = Unique("CV")
        Exec("INSERT INTO doc_num (idproject, iddoc_type, doc_num, used) VALUES (@p0,1,@p1,1)", ProjectID, cv)
        Dim iddoc As String = CStr(Scalar("SELECT iddoc_num FROM doc_num WHERE doc_num=@p0", cv))
        Exec("INSERT INTO tran (idproject, iddoc_num, doc_date, posted, cancelled) VALUES (@p0,@p1,'2026-01-05',0,0)", ProjectID, iddoc)
        Dim idtran As Integer = CInt(Scalar("SELECT MAX(idtran) FROM tran"))
        Exec("INSERT INTO trandet (idtran, idgl4, debit, credit) VALUES (@p0,1,1000,0),(@p0,1,0,900)", idtran)
        Using f As New frmLoanApplicationStraight2
            SetField(f, "IDTran", idtran)
            Assert.False(CBool(CallPrivate(f, "LoanVoucher_Post", iddoc)))
            Assert.False(CBool(Scalar("SELECT posted FROM tran WHERE idtran=@p0", idtran)))
            Exec("UPDATE trandet SET credit=1000 WHERE idtran=@p0 AND credit=900", idtran)
            Assert.True(CBool(CallPrivate(f, "LoanVoucher_Post", iddoc)))
            Assert.True(CBool(Scalar("SELECT posted FROM tran WHERE idtran=@p0", idtran)))
            ' No voucher at all: nothing is posted.
            Assert.False(CBool(CallPrivate(f, "LoanVoucher_Post", "")))
        End Using
    End Sub

    <Fact>
    Public Sub PrintedApplicationGetsTheLoanAndItsSchedule()
        EnsureAdmin()
        Dim idloan As Integer = NewLoan(5000D)
        Exec("INSERT INTO amort (idproject, idloan, pay_order, date_payment, principal, interest, amount, balance) VALUES " &
             "(@p0,@p1,0,'2026-01-05',0,0,0,5300),(@p0,@p1,1,'2026-02-05',2500,150,2650,2650),(@p0,@p1,2,'2026-03-05',2500,150,2650,0)", ProjectID, idloan)
        Using f As New frmReportLoanApplicationWithShare
            Dim ds As DataSet = f.FillLoanApplication(idloan)
            Dim loan As DataTable = ds.Tables("LoanApplication")
            Assert.Equal(1, loan.Rows.Count)
            Assert.Equal(5000D, CDec(loan.Rows(0)("loan_amount")))
            Assert.Equal(5300D, CDec(loan.Rows(0)("total_amort")))
            Assert.Equal(3, ds.Tables("Amortization").Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub ClosingStatusClosesOnlyAPaidUpLoan()
        EnsureAdmin()
        Dim main As MDIParent1 = MainWindow()
        ' Two released loans on a loan account (loan_balance, the forward balance, stays 0): one
        ' released 13,440 and unpaid, one released 1,000 and paid.
        Dim code As String = Unique("C")
        Exec("INSERT INTO gl4 (idproject, gl4_code, gl4_name, debit, subsidiary) VALUES (@p0,@p1,@p1,1,1)", ProjectID, code)
        Dim account As Object = Scalar("SELECT idgl4 FROM gl4 WHERE gl4_code=@p0", code)
        Dim owing As Integer = NewLoan(13440D, True)
        Dim paid As Integer = NewLoan(1000D, True)
        Exec("INSERT INTO tran (idproject, iddoc_type, doc_date, posted, cancelled) VALUES (@p0,0,'2026-01-05',1,0)", ProjectID)
        Dim idtran As Object = Scalar("SELECT LAST_INSERT_ID()")
        For Each line As Object() In {New Object() {owing, 13440D, 0D}, New Object() {paid, 1000D, 0D}, New Object() {paid, 0D, 1000D}}
            Exec("UPDATE loan SET idgl4=@p1 WHERE idloan=@p0", line(0), account)
            Exec("INSERT INTO trandet (idtran, idgl4, debit, credit) VALUES (@p0,@p1,@p2,@p3)", idtran, account, line(1), line(2))
            Exec("INSERT INTO trandet_loan (idtrandet, idloan) VALUES (LAST_INSERT_ID(),@p0)", line(0))
        Next
        Try
            ' The screen lists the loans when it opens.
            Dim f As Form = OpenLoanScreen(main, "LoanClosingStatusToolStripMenuItem_Click", "Loan Closing Status")
            Dim bs As BindingSource = CType(Field(f, "myBindingSource"), BindingSource)
            Messages.Clear()
            bs.Position = bs.Find("idloan", owing)
            Raise(f, "ButtonCloseLoan_Click")
            Assert.Contains("Loan has a balance of 13,440.00.", MessagesText())
            Assert.False(CBool(Scalar("SELECT closed FROM loan WHERE idloan=@p0", owing)))
            bs.Position = bs.Find("idloan", paid)
            Raise(f, "ButtonCloseLoan_Click")
            Assert.True(CBool(Scalar("SELECT closed FROM loan WHERE idloan=@p0", paid)))
            Assert.Equal(-1, bs.Find("idloan", paid))
        Finally
            CloseChildren(main)
        End Try
    End Sub

    ''' <summary>Menu item and caption of Loan Application - DM/CM Straight (its menu option on) and - Modified Interest.</summary>
    Private Shared ReadOnly DMCMStraightAndModified As String()() = {New String() {"LoanApplicationCMDMToolStripMenuItem_Click", "Loan Application - DM/CM Straight"},
                                                                       New String() {"LoanApplicationModifiedToolStripMenuItem_Click", "Loan Application - Modified Interest"}}

    ''' <summary>One of DMCMStraightAndModified, opened by its menu item.</summary>
    Private Shared Function OpenDMCMStraight(ByVal main As MDIParent1, Optional ByVal screen As String() = Nothing) As Form
        If screen Is Nothing Then screen = DMCMStraightAndModified(0)
        Exec("UPDATE menu_options SET accessibility=1 WHERE menu_name='Loan Application - DM/CM Straight'")
        Return OpenLoanScreen(main, screen(0), screen(1))
    End Function

    ''' <summary>
    ''' Loan Application - DM/CM Straight: an emptied loan amount, interest rate or fixed fee box loses the
    ''' focus without a conversion error.
    ''' </summary>
    <Fact>
    Public Sub DMCMStraightEmptiedAmountBoxesLoseTheFocusQuietly()
        EnsureAdmin()
        Dim main As MDIParent1 = MainWindow()
        Try
            Dim f As Form = OpenDMCMStraight(main)
            Messages.Clear()
            For Each box As String In {"TextBoxLoanAmount", "TextBoxInterestRate", "TextBoxServiceFeeFixAmt"}
                Dim tb As TextBox = CType(Field(f, box), TextBox)
                tb.Focus()
                tb.Text = ""
                CType(Field(f, "TextBoxNotes"), TextBox).Focus()
                Pump(100)
                Assert.True("" = tb.Text AndAlso "" = MessagesText(), box & ": " & tb.Text & " " & MessagesText())
            Next
        Finally
            Exec("UPDATE menu_options SET accessibility=0 WHERE menu_name='Loan Application - DM/CM Straight'")
            CloseChildren(main)
        End Try
    End Sub

    ''' <summary>
    ''' A point typed after a loan amount of 1500 goes after its digits: 1500. (not 15. with the 00
    ''' replaced); a second point then leaves the 5 typed next to go after it, on every loan screen.
    ''' </summary>
    <Fact>
    Public Sub PointTypedIntoAWholeLoanAmountKeepsItsDigits()
        EnsureAdmin()
        Dim main As MDIParent1 = MainWindow()
        Dim want As New List(Of String), got As New List(Of String)
        Try
            For Each caption As String In MenuItemOf.Keys
                Dim f As Form = OpenVersion(main, caption)
                Dim amount As TextBox = CType(Field(f, "TextBoxLoanAmount"), TextBox)
                If f.GetType().GetField("decimal_point", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic) IsNot Nothing Then SetField(f, "decimal_point", True)
                amount.Text = "1500"
                amount.SelectionStart = amount.Text.Length
                Dim key As New KeyPressEventArgs("."c)
                Raise(f, "TextBoxLoanAmount_KeyPress", key)
                want.Add(caption & " 1500.")
                got.Add(caption & " " & amount.Text.Remove(amount.SelectionStart, amount.SelectionLength).Insert(amount.SelectionStart, key.KeyChar))
                amount.Text = "1500."
                amount.SelectionStart = amount.Text.Length
                Raise(f, "TextBoxLoanAmount_KeyPress", New KeyPressEventArgs("."c))
                want.Add(caption & " 1500.5")
                got.Add(caption & " " & amount.Text.Remove(amount.SelectionStart, amount.SelectionLength).Insert(amount.SelectionStart, "5"))
                CloseChildren(main)
            Next
        Finally
            CloseVersions(main)
        End Try
        Assert.Equal(String.Join(vbLf, want), String.Join(vbLf, got))
    End Sub

    ''' <summary>
    ''' A co-maker whose row another user deleted: an edit of its amount, saved as the cell is
    ''' validated, shows the database's refusal instead of throwing, on each screen that saves so.
    ''' </summary>
    <Fact>
    Public Sub CoMakerEditTheDatabaseRefusesShowsTheError()
        EnsureAdmin()
        Dim main As MDIParent1 = MainWindow()
        Dim want As New List(Of String), got As New List(Of String)
        Try
            For Each caption As String In {"Loan Application", "Loan Application New", "Loan Application - With Share", "Loan Application - Restructure 2"}
                Dim idloan As Integer = NewLoan(12000D)
                Exec("INSERT INTO comaker (idloan, amount) VALUES (@p0, 100)", idloan)
                Dim f As Form = OpenVersion(main, caption)
                SetLoanID(f, idloan)
                CallPrivate(f, "FillData_Comaker")
                Exec("DELETE FROM comaker WHERE idloan=@p0", idloan)
                CType(Field(f, "myDataSetComaker"), DataSet).Tables(0).Rows(0)("amount") = 200
                Messages.Clear()
                Dim result As String = "no error"
                Try
                    Raise(f, "DataGridViewCoMaker_CellValidated", New DataGridViewCellEventArgs(0, 0))
                Catch ex As Exception
                    result = ex.GetBaseException().GetType().Name
                End Try
                want.Add(caption & ": no error, shown")
                got.Add(caption & ": " & result & If(MessagesText().Contains("Concurrency violation"), ", shown", ""))
                CloseChildren(main)
            Next
        Finally
            CloseVersions(main)
        End Try
        Assert.Equal(String.Join(vbLf, want), String.Join(vbLf, got))
    End Sub

    <Fact>
    Public Sub LoansMenuOpensEachScreenOnce()
        EnsureAdmin()
        Dim main As MDIParent1 = MainWindow()
        Dim items As New Dictionary(Of String, String) From {
            {"LoanClosingStatusToolStripMenuItem_Click", "Loan Closing Status"},
            {"LoanReleasedStatusToolStripMenuItem_Click", "For Releasing Monitor"},
            {"LoanApplicationHousingToolStripMenuItem_Click", "Loan Application - Housing"},
            {"LoanApplicationCarToolStripMenuItem_Click", "Loan Application - Car"}}
        Try
            For Each item As KeyValuePair(Of String, String) In items
                Raise(main, item.Key)
                Assert.Contains(main.MdiChildren, Function(c) c.Text = item.Value)
            Next
            Raise(main, "LoanClosingStatusToolStripMenuItem_Click")
            Assert.Equal(1, main.MdiChildren.Count(Function(c) c.Text = "Loan Closing Status"))
        Finally
            CloseChildren(main)
        End Try
    End Sub

    ''' <summary>The screen a Transaction > Loans item opens, after its Shown has loaded it.</summary>
    Private Shared Function OpenLoanScreen(ByVal main As MDIParent1, ByVal handler As String, ByVal caption As String) As Form
        Raise(main, handler)
        Pump(1500)
        Return main.MdiChildren.First(Function(c) c.Text = caption)
    End Function

    ''' <summary>Sets a loan screen's Loan_ID, an Integer on most screens and a String on Loan Application New.</summary>
    Private Shared Sub SetLoanID(ByVal f As Form, ByVal idloan As Integer)
        Dim fi As Reflection.FieldInfo = f.GetType().GetField("Loan_ID", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public)
        fi.SetValue(f, Convert.ChangeType(idloan, fi.FieldType))
    End Sub

    ''' <summary>
    ''' A loan entered on an opened screen as the user types it (12,000 at 12% a year over 12
    ''' months, 2% fee amortized), then Create Amortization. The rate and term units are set here
    ''' unless the test picked a loan type whose charges type gives them (units False).
    ''' </summary>
    Private Shared Sub CreateSchedule(ByVal f As Form, ByVal idloan As Integer, ByVal diminishing As Boolean, ByVal addOn As Boolean, Optional ByVal units As Boolean = True)
        SetLoanID(f, idloan)
        If units Then
            SetField(f, "interest_type", "YEAR")
            SetField(f, "terms_type", "MONTH")
        End If
        Dim boxes As String() = {"TextBoxLoanAmount", "12000", "TextBoxInterestRate", "12", "TextBoxTerms", "12",
                                 "TextBoxNumberPayment", "12", "TextBoxServiceFeeRate", "2", "TextBoxServiceFeeFixAmt", "0"}
        For i As Integer = 0 To boxes.Length - 1 Step 2
            CType(Field(f, boxes(i)), TextBox).Text = boxes(i + 1)
        Next
        Dim mode As ComboBox = CType(Field(f, "ComboBoxModePayment"), ComboBox)
        mode.DropDownStyle = ComboBoxStyle.DropDown
        mode.Text = "MONTHLY"
        CType(Field(f, "DateTimePickerDateGranted"), DateTimePicker).Value = #1/5/2026#
        CType(Field(f, "DateTimePickerFirstPayment"), DateTimePicker).Value = #2/5/2026#
        CType(Field(f, If(diminishing, "RadioButtonDiminishing", "RadioButtonStraight")), RadioButton).Checked = True
        CType(Field(f, If(addOn, "RadioButtonAddOn1", "RadioButtonDeductedInAdvance1")), RadioButton).Checked = True
        CType(Field(f, "CheckBoxServiceFeeAmortize"), CheckBox).Checked = True
        CType(Field(f, "CheckBoxPosted"), CheckBox).Checked = False
        ' Create Amortization (on some screens one handler serves it and Import Amortization).
        Raise(f, If(f.GetType().GetMethod("ButtonCalculateAmort2_Click", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic) Is Nothing, "ButtonCalculateAmort_Click", "ButtonCalculateAmort2_Click"))
    End Sub

    ''' <summary>
    ''' Add New on a screen showing a saved loan, then Create Amortization for the new, unsaved loan,
    ''' on every loan screen: it asks for a save first, the loan shown before keeps its (empty)
    ''' schedule, and Cancel shows that loan again. Before that, an Add whose number picker is
    ''' cancelled leaves the loan shown with its release voucher, so Check Voucher makes no second.
    ''' </summary>
    <Fact>
    Public Sub AddNewDoesNotScheduleTheLoanShownBefore()
        EnsureAdmin()
        Dim main As MDIParent1 = MainWindow()
        Dim want As New List(Of String), got As New List(Of String)
        Try
            For Each caption As String In MenuItemOf.Keys
                Dim idloan As Integer = NewLoan(12000D)
                Exec("UPDATE loan SET interest_rate=12, service_rate=0, service_amount=0, idusers=@p1, first_paydate='2026-02-05', maturity='2027-01-05', date_created=NOW() WHERE idloan=@p0", idloan, gsUserID)
                Dim f As Form = OpenVersion(main, caption)
                SetLoanID(f, idloan)
                CallPrivate(f, "RefreshLoan")
                Dim docno As String = Unique("LA")
                Exec("INSERT INTO doc_num (idproject, iddoc_type, doc_num, used) VALUES (@p0,@p1,@p2,0)", ProjectID, Field(f, "DocType_ID"), docno)
                CType(Field(f, "TextBoxStartingNumber"), TextBox).Text = docno
                SetField(f, "StartingNumber_iddoc_num", CStr(Scalar("SELECT iddoc_num FROM doc_num WHERE doc_num=@p0", docno)))
                ' Loan A's release voucher by Check Voucher; then Add with its number picker cancelled,
                ' and Check Voucher again (a second voucher's numbers are there too).
                Dim code As String = Unique("V")
                For Each line As Object() In {New Object() {"L", 1000D, 0D}, New Object() {"C", 0D, 1000D}}
                    Exec("INSERT INTO gl4 (idproject, gl4_code, gl4_name) VALUES (@p0,@p1,@p1)", ProjectID, code & CStr(line(0)))
                    Exec("INSERT INTO trandet_netproceed (idloan, idgl4, idclient, debit, credit, idloan_previous) SELECT @p0, idgl4, (SELECT idclient FROM loan WHERE idloan=@p0), @p1, @p2, IF(@p1>0,@p0,NULL) FROM gl4 WHERE gl4_code=@p3", idloan, line(1), line(2), code & CStr(line(0)))
                Next
                For Each t As String In {"DM/CM", "CASH DISBURSEMENT"}
                    Exec("INSERT INTO doc_num (idproject, iddoc_type, doc_num, used) VALUES (@p0,@p1,@p2,0),(@p0,@p1,@p3,0)", ProjectID, GetDocTypeID(t), Unique("CV"), Unique("CV"))
                Next
                CallPrivate(f, "RefreshLoan")
                Dim cv As Boolean = f.GetType().GetMethod("ButtonCheckVoucher_Click", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic) IsNot Nothing
                If cv Then Raise(f, "ButtonCheckVoucher_Click")
                OnDialog(Of frmSelectDocumentUnused)(Sub(d) CType(Field(d, "btnClose"), Button).PerformClick())
                OnDialog(Of frmSelectDocumentUnusedLoan)(Sub(d) CType(Field(d, "btnClose"), Button).PerformClick())
                Raise(f, "ButtonAdd_Click")
                Pump(300)
                If cv Then Raise(f, "ButtonCheckVoucher_Click")
                Dim vouchers As String = CStr(Scalar("SELECT CONCAT(COUNT(DISTINCT td.idtran),' voucher') FROM trandet td JOIN trandet_loan tl ON tl.idtrandet=td.idtrandet WHERE tl.idloan=@p0", idloan))
                ' The new loan's number, on either unused-number picker the screens use.
                Dim pick As Action(Of Form) = Sub(d)
                                                  Dim grid As DataGridView = PickerList(d)
                                                  For Each r As DataGridViewRow In grid.Rows
                                                      If CStr(r.Cells("doc_num1").Value) = docno Then grid.CurrentCell = r.Cells("doc_num1")
                                                  Next
                                                  CType(Field(d, "ButtonSelect"), Button).PerformClick()
                                              End Sub
                OnDialog(Of frmSelectDocumentUnused)(pick)
                OnDialog(Of frmSelectDocumentUnusedLoan)(pick)
                Messages.Clear()
                Raise(f, "ButtonAdd_Click")
                Pump(300)
                ' The new loan's boxes, then Create Amortization, as for a saved loan.
                CreateSchedule(f, CInt(Val(Field(f, "Loan_ID") & "")), False, True)
                Dim after As String = caption & ": " & CStr(CType(Field(f, "myDataSetLoan"), DataSet).Tables(0).Rows(0)("doc_num") & "") & ", " & CStr(Scalar("SELECT CONCAT(COUNT(*),' rows') FROM amort WHERE idloan=@p0", idloan)) & ", " & MessagesText()
                Raise(f, "btnClose_Click")
                want.Add(caption & ": " & docno & ", 0 rows, " & caption & ": Please save the loan application first., " & If(cv, 1, 0) & " voucher, Cancel shows " & idloan)
                got.Add(after & ", " & vouchers & ", Cancel shows " & CStr(CType(Field(f, "myDataSetLoan"), DataSet).Tables(0).Rows(0)("idloan")))
                CloseChildren(main)
            Next
        Finally
            CloseVersions(main)
        End Try
        Assert.Equal(String.Join(vbLf, want), String.Join(vbLf, got))
    End Sub

    <Fact>
    Public Sub EachLoanApplicationItemCreatesItsSchedule()
        EnsureAdmin()
        Dim main As MDIParent1 = MainWindow()
        ' menu item, screen, diminishing, add-on interest, total principal and interest. Diminishing:
        ' the balance starts at 12,240 (the 2% fee amortized), each payment takes 1,000 and its 20 fee
        ' off it, so the principal is the loan; 1% a month on 12,240 + 11,220 + ... + 1,020 = 795.60.
        ' Straight with the interest deducted in advance: the balance starts at 12,240 as well, so
        ' the last payment's principal is not cut by the fee.
        Dim jobs As New List(Of Object()) From {
            New Object() {"LoanApplicationCMDMToolStripMenuItem_Click", "Loan Application - ZALVATIA 2", True, False, 12000D, 795.6D},
            New Object() {"LoanApplicationRestructureToolStripMenuItem_Click", "Loan Application - Restructure 2", False, True, 12000D, 1440D},
            New Object() {"LoanApplicationModifiedToolStripMenuItem_Click", "Loan Application - Modified Interest", True, False, 12000D, 795.6D},
            New Object() {"LoanApplicationWithBenefitsToolStripMenuItem_Click", "Loan Application - With Benefits Deduction", False, True, 12000D, 1440D},
            New Object() {"LoanApplicationToolStripMenuItem_Click_Menu", "Loan Application", True, False, 12000D, 795.6D},
            New Object() {"LoanApplicationToolStripMenuItem_Click_Menu", "Loan Application", False, False, 12000D, 0D}}
        Try
            For Each job As Object() In jobs
                Messages.Clear()
                Dim idloan As Integer = NewLoan(12000D)
                Dim f As Form = OpenLoanScreen(main, CStr(job(0)), CStr(job(1)))
                CreateSchedule(f, idloan, CBool(job(2)), CBool(job(3)))
                Dim got As String = CStr(job(1)) & ": " & CStr(Scalar("SELECT CONCAT(COUNT(*),' ',SUM(principal),' ',SUM(interest),' ',SUM(service)) FROM amort WHERE idloan=@p0 AND pay_order>0", idloan)) & " " & MessagesText()
                Assert.True(12L = CLng(Scalar("SELECT COUNT(*) FROM amort WHERE idloan=@p0 AND pay_order>0", idloan)), got)
                Assert.True(CDec(job(4)) = CDec(Scalar("SELECT SUM(principal) FROM amort WHERE idloan=@p0", idloan)), got)
                Assert.True(CDec(job(5)) = CDec(Scalar("SELECT SUM(interest) FROM amort WHERE idloan=@p0", idloan)), got)
                Assert.True(240D = CDec(Scalar("SELECT SUM(service) FROM amort WHERE idloan=@p0", idloan)), got)
                ' The schedule is shown again on its tab.
                Assert.Equal(CDec(job(4)), CDec(CType(Field(f, "TextBoxTotalPrincipal"), TextBox).Text))
                f.Close()
            Next
        Finally
            CloseChildren(main)
        End Try
    End Sub

    <Fact>
    Public Sub WithShareScheduleAddsShareAndSavingsToEachPayment()
        EnsureAdmin()
        Dim main As MDIParent1 = MainWindow()
        Dim idloan As Integer = NewLoan(12000D)
        Try
            Dim f As Form = OpenLoanScreen(main, "LoanApplicationWithShareToolStripMenuItem_Click", "Loan Application - With Share")
            CType(Field(f, "TextBoxShare"), TextBox).Text = "100"
            CType(Field(f, "TextBoxSavings"), TextBox).Text = "50"
            CreateSchedule(f, idloan, True, False)
            Assert.Equal(12L, CLng(Scalar("SELECT COUNT(*) FROM amort WHERE idloan=@p0 AND pay_order>0", idloan)))
            Assert.Equal(1800D, CDec(Scalar("SELECT SUM(share_amort + savings_amort) FROM amort WHERE idloan=@p0", idloan)))
            Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM amort WHERE idloan=@p0 AND pay_order>0 AND total_amort <> amount + 150", idloan)))
        Finally
            CloseChildren(main)
        End Try
    End Sub

    ''' <summary>
    ''' 12,000 at 12% a year with the 2% fee amortized, diminishing with add-on interest, bills the
    ''' loan, its interest and the fee once, as diminishing alone (the add-on total is not in the
    ''' balance again), on every loan screen.
    ''' </summary>
    <Fact>
    Public Sub SchedulesBillTheLoanItsInterestAndTheFeeOnce()
        EnsureAdmin()
        Dim main As MDIParent1 = MainWindow()
        Dim want As New List(Of String), got As New List(Of String)
        Try
            For Each caption As String In MenuItemOf.Keys
                Dim idloan As Integer = NewLoan(12000D)
                Dim f As Form = OpenVersion(main, caption)
                Messages.Clear()
                CreateSchedule(f, idloan, True, True)
                want.Add(caption & " diminishing add-on: 12 2026-02-05 12000.00 795.60 240.00 0.00 " & caption & ": Amortization created successfully.")
                got.Add(caption & " diminishing add-on: " & Schedule(idloan) & " " & MessagesText())
                CloseChildren(main)
            Next
        Finally
            CloseVersions(main)
        End Try
        Assert.Equal(String.Join(vbLf, want), String.Join(vbLf, got))
    End Sub

    ''' <summary>A loan type of their own (12% a year over 12 months, no fee) and the first payment date, on these loans, as posting needs.</summary>
    Private Shared Sub GiveLoanType(ParamArray idloans() As Integer)
        Dim code As String = Unique("P")
        Exec("INSERT INTO gl4 (idproject, gl4_code, gl4_name, debit, subsidiary) VALUES (@p0,@p1,@p1,1,1)", ProjectID, code)
        Dim account As Object = Scalar("SELECT idgl4 FROM gl4 WHERE gl4_code=@p0", code)
        Exec("INSERT INTO loan_charges_type (loan_charges_type, idgl4, interest_rate, interest_type, terms, terms_type, service_rate) VALUES (@p0,@p1,12,'YEAR',12,'MONTH',0)", code, account)
        For Each idloan As Integer In idloans
            Exec("UPDATE loan SET idgl4=@p1, idloan_charges_type=(SELECT MAX(idloan_charges_type) FROM loan_charges_type), interest_rate=12, service_rate=0, service_amount=0, idusers=@p2, " &
                 "first_paydate='2026-02-05', maturity='2027-01-05', date_created=NOW() WHERE idloan=@p0", idloan, account, gsUserID)
        Next
    End Sub

    ''' <summary>
    ''' Post, answered Yes, stores the loan as posted on every loan screen (the straight screens only
    ''' checked the box).
    ''' </summary>
    <Fact>
    Public Sub PostStoresTheLoanAsPosted()
        EnsureAdmin()
        Dim main As MDIParent1 = MainWindow()
        Dim want As New List(Of String), got As New List(Of String)
        Try
            For Each caption As String In MenuItemOf.Keys
                Dim idloan As Integer = NewLoan(12000D)
                GiveLoanType(idloan)
                Dim f As Form = OpenVersion(main, caption)
                CreateSchedule(f, idloan, False, True)
                CallPrivate(f, "RefreshLoan")
                CreateAgain(f)
                Messages.Clear()
                ' What clicking the Posted box (F5 on ZALVATIA 2) runs.
                CallPrivate(f, "PostTran")
                want.Add(caption & ": posted 1")
                Dim posted As String = CStr(Scalar("SELECT posted+0 FROM loan WHERE idloan=@p0", idloan))
                got.Add(caption & ": posted " & posted & If(posted = "1", "", " " & MessagesText()))
                CloseChildren(main)
            Next
        Finally
            CloseVersions(main)
        End Try
        Assert.Equal(String.Join(vbLf, want), String.Join(vbLf, got))
    End Sub

    ''' <summary>
    ''' Post on a loan that another user deleted: the save fails, and the Posted box is cleared
    ''' again (it stayed checked, so the next click offered to un-post a loan never posted); un-post
    ''' of a posted loan deleted so: the update fails, and the box is checked again (it stayed
    ''' clear, so the next click offered to post it); on every loan screen.
    ''' </summary>
    <Fact>
    Public Sub PostWhoseSaveFailsLeavesPostedClear()
        EnsureAdmin()
        EnsureSystemDate()
        Dim main As MDIParent1 = MainWindow()
        Dim want As New List(Of String), got As New List(Of String)
        Try
            For Each caption As String In MenuItemOf.Keys
                Dim idloan As Integer = NewLoan(12000D), other As Integer = NewLoan(12000D)
                GiveLoanType(idloan, other)
                ' The other loan posted, of the system date (Loan Application un-posts only such a loan).
                Exec("UPDATE loan SET posted=1, doc_date=@p1 WHERE idloan=@p0", other, gsSystemDate)
                Dim f As Form = OpenVersion(main, caption)
                CreateSchedule(f, idloan, False, True)
                CallPrivate(f, "RefreshLoan")
                CreateAgain(f)
                Exec("DELETE FROM loan WHERE idloan=@p0", idloan)
                Messages.Clear()
                CallPrivate(f, "PostTran")
                Dim posted As Boolean = CType(Field(f, "CheckBoxPosted"), CheckBox).Checked
                want.Add(caption & ": posted box False")
                got.Add(caption & ": posted box " & posted & If(posted, " " & MessagesText(), ""))
                ' The other loan, posted, opened and then deleted, un-posted.
                SetLoanID(f, other)
                CallPrivate(f, "RefreshLoan")
                Exec("DELETE FROM loan WHERE idloan=@p0", other)
                Messages.Clear()
                CallPrivate(f, "PostTran")
                posted = CType(Field(f, "CheckBoxPosted"), CheckBox).Checked
                want.Add(caption & ": un-posted box True")
                got.Add(caption & ": un-posted box " & posted & If(posted, "", " " & MessagesText()))
                CloseChildren(main)
            Next
        Finally
            CloseVersions(main)
        End Try
        Assert.Equal(String.Join(vbLf, want), String.Join(vbLf, got))
    End Sub

    <Fact>
    Public Sub ReleaseMonitorReleasesOnlyAPostedLoan()
        EnsureAdmin()
        Dim main As MDIParent1 = MainWindow()
        Dim unposted As Integer = NewLoan(1000D)
        Dim posted As Integer = NewLoan(1000D)
        Exec("UPDATE loan SET posted=1 WHERE idloan=@p0", posted)
        Try
            ' The screen lists the loans when it opens; the posted loan is the last row.
            Dim f As Form = OpenLoanScreen(main, "LoanReleasedStatusToolStripMenuItem_Click", "For Releasing Monitor")
            Dim bs As BindingSource = CType(Field(f, "myBindingSource"), BindingSource)
            Messages.Clear()
            bs.Position = bs.Find("idloan", unposted)
            Raise(f, "ButtonCloseLoan_Click")
            Assert.Contains("Loan Not Posted.", MessagesText())
            Assert.False(CBool(Scalar("SELECT released FROM loan WHERE idloan=@p0", unposted)))
            bs.Position = bs.Find("idloan", posted)
            Messages.Clear()
            Raise(f, "ButtonCloseLoan_Click")
            Assert.Equal("For Releasing Monitor: Release the loan. Continue?" & vbLf & "For Releasing Monitor: Loan Released successful.", MessagesText())
            Assert.True(CBool(Scalar("SELECT released FROM loan WHERE idloan=@p0", posted)))
            Assert.Equal(-1, bs.Find("idloan", posted))
        Finally
            CloseChildren(main)
        End Try
    End Sub

    <Fact>
    Public Sub MenuOptionsPickTheVersionOfALoanScreen()
        EnsureAdmin()
        Dim main As MDIParent1 = MainWindow()
        Dim items As New Dictionary(Of String, String) From {
            {"Loan Application - Straight", "LoanApplicationToolStripMenuItem_Click_Menu"},
            {"Loan Application - DM/CM Straight", "LoanApplicationCMDMToolStripMenuItem_Click"},
            {"Loan Application - Restructure Straight", "LoanApplicationRestructureToolStripMenuItem_Click"}}
        Try
            For Each item As KeyValuePair(Of String, String) In items
                Exec("UPDATE menu_options SET accessibility=1 WHERE menu_name=@p0", item.Key)
                Raise(main, item.Value)
                Assert.Contains(main.MdiChildren, Function(c) c.Text = item.Key)
            Next
            ' Loan Application New is opened by the Loan List, beside it.
            Exec("UPDATE menu_options SET accessibility=0 WHERE menu_name='Loan Application - Straight'")
            Exec("UPDATE menu_options SET accessibility=1 WHERE menu_name='Loan Application New'")
            Raise(main, "LoanApplicationToolStripMenuItem_Click_Menu")
            Pump(1500)
            Assert.Contains(main.MdiChildren, Function(c) c.Text = "Loan List")
            Assert.Contains(main.MdiChildren, Function(c) c.Text = "Loan Application New")
            ' Select in the Loan List hands the chosen loan to Loan Application New.
            Dim idloan As Integer = NewLoan(7000D, True)
            Exec("UPDATE loan SET interest_rate=12, service_rate=2, service_amount=0 WHERE idloan=@p0", idloan)
            Dim list As frmLoanSelectLoanAll = main.MdiChildren.OfType(Of frmLoanSelectLoanAll)().First()
            list.TextBoxSearch.Text = CStr(Scalar("SELECT c.client_code FROM loan l JOIN client c ON l.idclient=c.idclient WHERE l.idloan=@p0", idloan))
            CallPrivate(list, "FillData_Loan")
            list.Activate()
            Pump(500)
            list.ButtonSelectLoan.PerformClick()
            Pump(1500)
            Dim loanForm As Form = main.MdiChildren.First(Function(c) c.Text = "Loan Application New")
            Assert.Equal(idloan, CInt(DirectCast(Field(loanForm, "myDataSetLoan"), DataSet).Tables(0).Rows(0)("idloan")))
        Finally
            Exec("UPDATE menu_options SET accessibility=0 WHERE menu_name IN ('Loan Application - Straight','Loan Application - DM/CM Straight','Loan Application - Restructure Straight','Loan Application New')")
            CloseChildren(main)
        End Try
    End Sub

    <Fact>
    Public Sub ScheduleIsRefusedForAnUnsavedApplication()
        EnsureAdmin()
        Dim main As MDIParent1 = MainWindow()
        Try
            Dim f As Form = OpenLoanScreen(main, "LoanApplicationModifiedToolStripMenuItem_Click", "Loan Application - Modified Interest")
            Messages.Clear()
            CreateSchedule(f, 0, True, False)
            Assert.Contains("Please save the loan application first.", MessagesText())
            Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM amort WHERE idloan=0")))
        Finally
            CloseChildren(main)
        End Try
    End Sub

    ''' <summary>
    ''' Net Proceeds > Compute on ZALVATIA 2 books the principal and the 2% fee of the loan's charges
    ''' type, then reloads the screen (its dates, Created By and Salary boxes) without an error.
    ''' </summary>
    <Fact>
    Public Sub ComputeBooksTheNetProceedsAndReloadsTheLoan()
        EnsureAdmin()
        Dim main As MDIParent1 = MainWindow()
        Dim code As String = Unique("N")
        Exec("INSERT INTO gl4 (idproject, gl4_code, gl4_name) VALUES (@p0,@p1,@p1)", ProjectID, code & "S")
        Dim fee As Object = Scalar("SELECT idgl4 FROM gl4 WHERE gl4_code=@p0", code & "S")
        Exec("INSERT INTO gl4 (idproject, gl4_code, gl4_name, debit, subsidiary, service) VALUES (@p0,@p1,@p1,1,1,@p2)", ProjectID, code & "L", fee)
        Dim account As Object = Scalar("SELECT idgl4 FROM gl4 WHERE gl4_code=@p0", code & "L")
        Exec("INSERT INTO loan_charges_type (loan_charges_type, idgl4, interest_rate, interest_type, terms, terms_type, service_rate) VALUES (@p0,@p1,12,'YEAR',12,'MONTH',2)", code, account)
        Dim charges As Object = Scalar("SELECT MAX(idloan_charges_type) FROM loan_charges_type")
        Exec("INSERT INTO loan_charges (idloan_charges_type, idgl4, percent, percentage, debit, net_proceed) VALUES (@p0,@p1,2,1,0,1)", charges, fee)
        Dim idloan As Integer = NewLoan(12000D)
        Exec("UPDATE loan SET idgl4=@p1, idloan_charges_type=@p2, interest_rate=12, service_rate=2, service_amount=0, idusers=@p3, " &
             "first_paydate='2026-02-05', maturity='2027-01-05', date_created=NOW() WHERE idloan=@p0", idloan, account, charges, gsUserID)
        Try
            Dim f As Form = OpenLoanScreen(main, "LoanApplicationCMDMToolStripMenuItem_Click", "Loan Application - ZALVATIA 2")
            SetField(f, "Loan_ID", idloan)
            CallPrivate(f, "RefreshLoan")
            Messages.Clear()
            Raise(f, "ButtonCompute_Click")
            Assert.Equal("", MessagesText())
            Assert.Equal(2L, CLng(Scalar("SELECT COUNT(*) FROM trandet_netproceed WHERE idloan=@p0", idloan)))
            ' Straight add-on: the principal line carries the 1,440 interest (12,000 + 1,440).
            Assert.Equal(13440D, CDec(Scalar("SELECT debit FROM trandet_netproceed WHERE idloan=@p0 AND idgl4=@p1", idloan, account)))
            Assert.Equal(CStr(Scalar("SELECT user_name FROM users WHERE idusers=@p0", gsUserID)), CType(Field(f, "TextBoxCreatedBy"), TextBox).Text)
            Assert.Equal(#2/5/2026#, CType(Field(f, "DateTimePickerFirstPayment"), DateTimePicker).Value.Date)
        Finally
            CloseChildren(main)
        End Try
    End Sub

    ''' <summary>
    ''' The loan type picked on each straight screen brings its charges type's yearly rate over
    ''' months: 12,000 at 12% a year for 12 months is 1,440 interest (not 12,000 x 12% x 12).
    ''' </summary>
    <Fact>
    Public Sub LoanTypeBringsTheRateUnitsOfItsChargesType()
        EnsureAdmin()
        Dim main As MDIParent1 = MainWindow()
        Dim code As String = Unique("Y")
        Exec("INSERT INTO gl4 (idproject, gl4_code, gl4_name, debit, subsidiary) VALUES (@p0,@p1,@p1,1,1)", ProjectID, code)
        Dim account As Object = Scalar("SELECT idgl4 FROM gl4 WHERE gl4_code=@p0", code)
        Exec("INSERT INTO loan_charges_type (loan_charges_type, idgl4, interest_rate, interest_type, terms, terms_type, service_rate) VALUES (@p0,@p1,12,'YEAR',12,'MONTH',2)", code, account)
        Dim screens As New Dictionary(Of String, String) From {
            {"Loan Application - Straight", "LoanApplicationToolStripMenuItem_Click_Menu"},
            {"Loan Application - DM/CM Straight", "LoanApplicationCMDMToolStripMenuItem_Click"},
            {"Loan Application - Restructure Straight", "LoanApplicationRestructureToolStripMenuItem_Click"},
            {"Loan Application - 2", "LoanApplication2ToolStripMenuItem_Click"}}
        Try
            For Each screen As KeyValuePair(Of String, String) In screens
                Exec("UPDATE menu_options SET accessibility=1 WHERE menu_name=@p0", screen.Key)
                Dim idloan As Integer = NewLoan(12000D)
                Dim f As Form = OpenLoanScreen(main, screen.Value, screen.Key)
                CType(Field(f, "ComboBoxLoanType"), ComboBox).Focus()
                CType(Field(f, "ComboBoxLoanType"), ComboBox).SelectedValue = account
                CreateSchedule(f, idloan, False, True, False)
                Assert.True(1440D = CDec(Scalar("SELECT SUM(interest) FROM amort WHERE idloan=@p0", idloan)), screen.Key & ": " & CStr(Scalar("SELECT SUM(interest) FROM amort WHERE idloan=@p0", idloan)) & " " & MessagesText())
                f.Close()
            Next
        Finally
            Exec("UPDATE menu_options SET accessibility=0 WHERE menu_name IN ('Loan Application - Straight','Loan Application - DM/CM Straight','Loan Application - Restructure Straight')")
            CloseChildren(main)
        End Try
    End Sub

    ''' <summary>
    ''' Loan Application opens on the system date that Setup > Project set after the login,
    ''' without a date error.
    ''' </summary>
    <Fact>
    Public Sub LoanApplicationOpensOnTheSystemDateSetAfterLogin()
        Dim main As MDIParent1 = MainWindow()
        Dim saved As String = GetVariableValues("system_date")
        Dim loggedIn As Date = gsSystemDate
        Try
            SetVariableValues("system_date", "2026-01-05")
            Messages.Clear()
            Dim f As Form = OpenLoanScreen(main, "LoanApplicationToolStripMenuItem_Click_Menu", "Loan Application")
            Assert.DoesNotContain("MinDate", MessagesText())
            Assert.Equal(#1/5/2026#, CType(Field(f, "DateTimePickerDocDate"), DateTimePicker).Value.Date)
        Finally
            SetVariableValues("system_date", If(saved, ""))
            gsSystemDate = loggedIn
            CloseChildren(main)
        End Try
    End Sub

    ''' <summary>
    ''' Loan Application (or the screen of the given menu item) from its menu item, showing a loan of
    ''' 1,000 whose Net Proceeds lines are the loan account (debit 1,000, the loan's line), the cash paid out (credit 600)
    ''' and a savings line (code & "S", credit as given).
    ''' </summary>
    Private Shared Function LoanApplicationWithNetProceeds(ByVal main As MDIParent1, ByVal code As String, ByVal savings As Decimal, Optional ByVal handler As String = "LoanApplicationToolStripMenuItem_Click_Menu", Optional ByVal caption As String = "Loan Application") As Form
        Dim idloan As Integer = NewLoan(1000D)
        Exec("UPDATE loan SET interest_rate=12, service_amount=0 WHERE idloan=@p0", idloan)
        Dim idclient As Object = Scalar("SELECT idclient FROM loan WHERE idloan=@p0", idloan)
        For Each line As Object() In {New Object() {"L", 1000D, 0D}, New Object() {"C", 0D, 600D}, New Object() {"S", 0D, savings}}
            Exec("INSERT INTO gl4 (idproject, gl4_code, gl4_name) VALUES (@p0,@p1,@p1)", ProjectID, code & CStr(line(0)))
            Exec("INSERT INTO trandet_netproceed (idloan, idgl4, idclient, debit, credit, idloan_previous) SELECT @p0, idgl4, @p1, @p2, @p3, IF(@p2>0,@p0,NULL) FROM gl4 WHERE gl4_code=@p4", idloan, idclient, line(1), line(2), code & CStr(line(0)))
        Next
        Dim f As Form = OpenLoanScreen(main, handler, caption)
        SetField(f, "Loan_ID", idloan)
        CallPrivate(f, "RefreshLoan")
        Return f
    End Function

    ''' <summary>
    ''' Create Voucher on Loan Application and on Loan Application - With Share: with no DM/CM (With Share: CV) number
    ''' left it creates nothing (Loan Application says why); with one issued, the voucher takes the
    ''' Net Proceeds lines as they stand, an amount typed on a line too (the savings line), and
    ''' balances without a Refresh.
    ''' </summary>
    <Fact>
    Public Sub ReleaseVoucherTakesTheNetProceedsAsTyped()
        Dim main As MDIParent1 = MainWindow()
        Try
            For Each screen As String() In {New String() {"LoanApplicationToolStripMenuItem_Click_Menu", "Loan Application", "DM/CM"}, New String() {"LoanApplicationWithShareToolStripMenuItem_Click", "Loan Application - With Share", "CASH DISBURSEMENT"}}
                Dim dmcm As String = GetDocTypeID(screen(2))
                Exec("UPDATE doc_num SET used=1 WHERE iddoc_type=@p0", dmcm)
                Dim code As String = Unique("V")
                Dim f As Form = LoanApplicationWithNetProceeds(main, code, 0D, screen(0), screen(1))
                Dim idloan As Integer = CInt(Field(f, "Loan_ID"))
                Dim grid As DataGridView = CType(Field(f, "dgvTranDet"), DataGridView)
                Dim savings As Integer = grid.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("gl4_code").Value) = code & "S").Index
                grid.Rows(savings).Cells("credit").Value = 400D
                Raise(f, "dgvTranDet_CellEndEdit", New DataGridViewCellEventArgs(grid.Columns("credit").Index, savings))
                Messages.Clear()
                Raise(f, "ButtonCheckVoucher_Click")
                If screen(1) = "Loan Application" Then Assert.Contains("No available document. Please issue document.", MessagesText())
                Assert.True(IsDBNull(Scalar("SELECT idtran FROM loan WHERE idloan=@p0", idloan)))
                Exec("INSERT INTO doc_num (idproject, iddoc_type, doc_num, used) VALUES (@p0,@p1,@p2,0)", ProjectID, dmcm, Unique("DM"))
                Raise(f, "ButtonCheckVoucher_Click")
                Dim idtran As Object = Scalar("SELECT idtran FROM loan WHERE idloan=@p0", idloan)
                Assert.False(IsDBNull(idtran), screen(1) & ": " & MessagesText())
                Assert.Equal(1000D, CDec(Scalar("SELECT SUM(debit) FROM trandet WHERE idtran=@p0", idtran)))
                Assert.Equal(1000D, CDec(Scalar("SELECT SUM(credit) FROM trandet WHERE idtran=@p0", idtran)))
                f.Close()
            Next
        Finally
            CloseChildren(main)
        End Try
    End Sub

    ''' <summary>
    ''' Create Selected CV Number on Loan Application and on Loan Application - With Share creates the
    ''' release voucher on the DM/CM (With Share: CV) number the user picks (not the next one), and the loan keeps its own number.
    ''' </summary>
    <Fact>
    Public Sub CreateSelectedCVNumberCreatesTheVoucherOnThePickedNumber()
        Dim main As MDIParent1 = MainWindow()
        Try
            For Each screen As String() In {New String() {"LoanApplicationToolStripMenuItem_Click_Menu", "Loan Application", "DM/CM"}, New String() {"LoanApplicationWithShareToolStripMenuItem_Click", "Loan Application - With Share", "CASH DISBURSEMENT"}}
                Dim code As String = Unique("W")
                Exec("INSERT INTO doc_num (idproject, iddoc_type, doc_num, used) VALUES (@p0,@p1,@p2,0),(@p0,@p1,@p3,0)", ProjectID, GetDocTypeID(screen(2)), code & "A", code & "B")
                Dim f As Form = LoanApplicationWithNetProceeds(main, code, 400D, screen(0), screen(1))
                Dim idloan As Integer = CInt(Field(f, "Loan_ID"))
                Dim loanNumber As Object = Scalar("SELECT iddoc_num FROM loan WHERE idloan=@p0", idloan)
                AnswerPicker(Of frmSelectStartingNumber)(code & "B")
                Raise(f, "ButtonSelectDocNumber_Click")
                Assert.True(code & "B" = CStr(Scalar("SELECT d.doc_num FROM loan l JOIN tran t ON l.idtran=t.idtran JOIN doc_num d ON t.iddoc_num=d.iddoc_num WHERE l.idloan=@p0", idloan) & ""), screen(1) & ": " & MessagesText())
                Assert.Equal(loanNumber, Scalar("SELECT iddoc_num FROM loan WHERE idloan=@p0", idloan))
                f.Close()
            Next
        Finally
            CloseChildren(main)
        End Try
    End Sub

    ''' <summary>
    ''' Delete Voucher on Loan Application takes the release voucher away with its lines.
    ''' </summary>
    <Fact>
    Public Sub DeleteVoucherTakesItsLinesAway()
        Dim main As MDIParent1 = MainWindow()
        ' The next DM/CM number is the one issued here.
        Dim dmcm As String = GetDocTypeID("DM/CM")
        Exec("UPDATE doc_num SET used=1 WHERE iddoc_type=@p0", dmcm)
        Exec("INSERT INTO doc_num (idproject, iddoc_type, doc_num, used) VALUES (@p0,@p1,@p2,0)", ProjectID, dmcm, Unique("DM"))
        Try
            Dim f As Form = LoanApplicationWithNetProceeds(main, Unique("X"), 400D)
            Dim idloan As Integer = CInt(Field(f, "Loan_ID"))
            Raise(f, "ButtonCheckVoucher_Click")
            Dim idtran As Object = Scalar("SELECT idtran FROM loan WHERE idloan=@p0", idloan)
            Assert.Equal(3L, CLng(Scalar("SELECT COUNT(*) FROM trandet WHERE idtran=@p0", idtran)))
            Raise(f, "ButtonDeleteVoucher_Click")
            Assert.True(IsDBNull(Scalar("SELECT idtran FROM loan WHERE idloan=@p0", idloan)))
            Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM tran WHERE idtran=@p0", idtran)))
            Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM trandet WHERE idtran=@p0", idtran)))
        Finally
            CloseChildren(main)
        End Try
    End Sub

    ''' <summary>
    ''' Create Voucher on Loan Application, - Housing and - Restructure 2, a Net Proceeds line with no
    ''' client (the cash line): the voucher fails after its header and first line were saved, and
    ''' leaves no tran, line or loan link on its number, which is free again.
    ''' </summary>
    <Fact>
    Public Sub AVoucherThatFailsAfterItsHeaderLeavesNothingAndFreesItsNumber()
        Dim main As MDIParent1 = MainWindow()
        Try
            For Each screen As String() In {New String() {"LoanApplicationToolStripMenuItem_Click_Menu", "Loan Application", "DM/CM"},
                                            New String() {"LoanApplicationHousingToolStripMenuItem_Click", "Loan Application - Housing", "CASH DISBURSEMENT"},
                                            New String() {"LoanApplicationRestructureToolStripMenuItem_Click", "Loan Application - Restructure 2", "DM/CM"}}
                Dim code As String = Unique("F")
                Exec("UPDATE doc_num SET used=1 WHERE iddoc_type=@p0", GetDocTypeID(screen(2)))
                Exec("INSERT INTO doc_num (idproject, iddoc_type, doc_num, used) VALUES (@p0,@p1,@p2,0)", ProjectID, GetDocTypeID(screen(2)), code)
                Dim f As Form = LoanApplicationWithNetProceeds(main, code, 400D, screen(0), screen(1))
                Dim idloan As Integer = CInt(Field(f, "Loan_ID"))
                Exec("UPDATE trandet_netproceed SET idclient=NULL WHERE idgl4=(SELECT idgl4 FROM gl4 WHERE gl4_code=@p0)", code & "C")
                CallPrivate(f, "RefreshLoan")
                Dim lastLine As Object = Scalar("SELECT IFNULL(MAX(idtrandet),0) FROM trandet")
                Messages.Clear()
                Raise(f, "ButtonCheckVoucher_Click")
                Assert.True("0 0 0 0" = CStr(Scalar("SELECT CONCAT((SELECT COUNT(*) FROM tran t JOIN doc_num d ON t.iddoc_num=d.iddoc_num WHERE d.doc_num=@p0), ' ', " &
                    "(SELECT used FROM doc_num WHERE doc_num=@p0), ' ', (SELECT COUNT(*) FROM trandet WHERE idtrandet>@p2), ' ', (SELECT COUNT(*) FROM trandet_loan WHERE idloan=@p1))", code, idloan, lastLine)), screen(1) & ": " & MessagesText())
                f.Close()
            Next
        Finally
            CloseChildren(main)
        End Try
    End Sub

    ''' <summary>
    ''' The Close button closes Loan Application - ZALVATIA, - ZALVATIA 2 (a loan shown, its Salary box
    ''' empty), - Modified Interest (its defined rate and amortization boxes empty) and the other loan
    ''' screens as they open, with no message on the way: the first loan type has a charges type with
    ''' a service fee rate, and no loan amount is entered.
    ''' </summary>
    <Fact>
    Public Sub LoanApplicationScreensCloseWithEmptyBoxes()
        EnsureAdmin()
        ' Loan Application's date picker takes the project's system date.
        EnsureSystemDate()
        Dim main As MDIParent1 = MainWindow()
        Dim idloan As Integer = NewLoan(12000D)
        Exec("UPDATE loan SET interest_rate=12, service_rate=2, service_amount=0, idusers=@p1, first_paydate='2026-02-05', maturity='2027-01-05', date_created=NOW() WHERE idloan=@p0", idloan, gsUserID)
        Dim code As String = Unique("0")
        Exec("INSERT INTO gl4 (idproject, gl4_code, gl4_name, debit, subsidiary) VALUES (@p0,@p1,@p1,1,1)", ProjectID, code)
        Exec("INSERT INTO loan_charges_type (loan_charges_type, idgl4, interest_rate, interest_type, terms, terms_type, service_rate) SELECT @p0, idgl4, 12, 'YEAR', 12, 'MONTH', 2 FROM gl4 WHERE gl4_code=@p0", code)
        ' Menu item, screen, and the menu option set for it (kept: a Straight screen wins over the second design).
        Dim jobs As New List(Of Object()) From {
            New Object() {"LoanApplicationCMDMToolStripMenuItem_Click", "Loan Application - ZALVATIA 2", "", 0},
            New Object() {"LoanApplicationCMDMToolStripMenuItem_Click", "Loan Application - ZALVATIA", "Loan Application - ZALVATIA 2", 0},
            New Object() {"LoanApplicationCMDMToolStripMenuItem_Click", "Loan Application - DM/CM Straight", "Loan Application - DM/CM Straight", 1},
            New Object() {"LoanApplicationRestructureToolStripMenuItem_Click", "Loan Application - Restructure 2", "", 0},
            New Object() {"LoanApplicationRestructureToolStripMenuItem_Click", "Loan Application - Restructure", "Loan Application - Restructure 2", 0},
            New Object() {"LoanApplicationRestructureToolStripMenuItem_Click", "Loan Application - Restructure Straight", "Loan Application - Restructure Straight", 1},
            New Object() {"LoanApplicationModifiedToolStripMenuItem_Click", "Loan Application - Modified Interest", "", 0},
            New Object() {"LoanApplicationHousingToolStripMenuItem_Click", "Loan Application - Housing", "", 0},
            New Object() {"LoanApplicationCarToolStripMenuItem_Click", "Loan Application - Car", "", 0},
            New Object() {"LoanApplicationWithBenefitsToolStripMenuItem_Click", "Loan Application - With Benefits Deduction", "", 0},
            New Object() {"LoanApplicationWithShareToolStripMenuItem_Click", "Loan Application - With Share", "", 0},
            New Object() {"LoanApplicationToolStripMenuItem_Click_Menu", "Loan Application", "", 0}}
        Try
            For Each job As Object() In jobs
                Exec("UPDATE menu_options SET accessibility=@p1 WHERE menu_name=@p0", job(2), job(3))
                Messages.Clear()
                Dim f As Form = OpenLoanScreen(main, CStr(job(0)), CStr(job(1)))
                If CStr(job(1)).Contains("ZALVATIA") Then
                    SetField(f, "Loan_ID", idloan)
                    CallPrivate(f, "RefreshLoan")
                End If
                CType(Field(f, "btnClose"), Button).PerformClick()
                Pump(500)
                Assert.False(main.MdiChildren.Contains(f), CStr(job(1)) & " stayed open")
                Assert.True("" = MessagesText(), CStr(job(1)) & ": " & MessagesText())
            Next
        Finally
            Exec("UPDATE menu_options SET accessibility=1 WHERE menu_name IN ('Loan Application - ZALVATIA 2','Loan Application - Restructure 2')")
            Exec("UPDATE menu_options SET accessibility=0 WHERE menu_name IN ('Loan Application - DM/CM Straight','Loan Application - Restructure Straight')")
            CloseChildren(main)
        End Try
    End Sub

    ''' <summary>File > Exit validates as the main window closes (ValidateChildren under Mono): with an empty loan screen open, no message.</summary>
    <Fact>
    Public Sub ExitWithAnEmptyLoanScreenOpenShowsNoMessage()
        Dim main As MDIParent1 = MainWindow()
        Try
            OpenLoanScreen(main, "LoanApplicationHousingToolStripMenuItem_Click", "Loan Application - Housing")
            Messages.Clear()
            Assert.True(main.ValidateChildren())
            Pump(500)
            Assert.Equal("", MessagesText())
        Finally
            CloseChildren(main)
        End Try
    End Sub


    ''' <summary>
    ''' Create Next CV Number (after Bank and Check Number when a bank is named, and a first voucher
    ''' made and deleted with them), then Post Voucher to Release Loan (on the screen of the given
    ''' menu item): the voucher opens in its view (T), and Posted there posts it.
    ''' </summary>
    Private Shared Sub PostReleaseVoucher(Of T As Form)(ByVal main As MDIParent1, ByVal docType As String, ByVal handler As String, ByVal caption As String, Optional ByVal bank As String = Nothing)
        Dim code As String = Unique("P")
        ' The next number is the lowest unused one of any project: earlier tests' numbers are taken.
        Exec("UPDATE doc_num SET used=1 WHERE iddoc_type=@p0", GetDocTypeID(docType))
        Exec("INSERT INTO doc_num (idproject, iddoc_type, doc_num, used) VALUES (@p0,@p1,@p2,0)", ProjectID, GetDocTypeID(docType), code)
        ' With a bank (and its check number of the same name) picked, 400 of net proceeds is left for the check.
        Dim f As Form = LoanApplicationWithNetProceeds(main, code, If(bank Is Nothing, 400D, 0D), handler, caption)
        If bank IsNot Nothing Then
            ' Twice: Delete Voucher frees the check, so it is listed and taken again.
            For round As Integer = 1 To 2
                ' A DM/CM screen's Bank picks a GL account (of that name), and takes no check.
                If docType = "DM/CM" Then
                    AnswerPicker(Of frmSelectGL)(bank)
                    Raise(f, "ButtonBank_Click")
                Else
                    AnswerPicker(Of frmSelectBankCompany)(bank)
                    Raise(f, "ButtonBank_Click")
                    AnswerPicker(Of frmSelectCheckNumber)(bank)
                    Raise(f, "ButtonCheckNumber_Click")
                End If
                If round = 1 Then
                    Raise(f, "ButtonCheckVoucher_Click")
                    ' The view, closed unposted, reloads the loan before Delete Voucher.
                    OnDialog(Of T)(Sub(d) d.Close())
                    Raise(f, "ButtonViewVoucher_Click")
                    Raise(f, "ButtonDeleteVoucher_Click")
                    If docType <> "DM/CM" Then Assert.False(CBool(Scalar("SELECT used FROM check_num WHERE check_num=@p0", bank)), "check still used: " & MessagesText())
                End If
            Next
        End If
        Raise(f, "ButtonCheckVoucher_Click")
        Messages.Clear()
        ' The view lists its lines in its Shown, whose DoEvents can run this answer: a timer waits for
        ' the lines and the end of the load, so the load goes on meanwhile.
        OnDialog(Of T)(Sub(d)
                           Dim wait As New Timer With {.Interval = 50}
                           AddHandler wait.Tick, Sub()
                                                     If CType(Field(d, "dgvTranDet"), DataGridView).RowCount = 0 OrElse CType(Field(d, "lblStatus"), Label).Text <> "Ready." Then Return
                                                     wait.Stop()
                                                     Raise(d, "CheckBoxPosted_Click")
                                                     d.Close()
                                                 End Sub
                           wait.Start()
                       End Sub)
        Raise(f, "ButtonViewVoucher_Click")
    End Sub

    ''' <summary>
    ''' Post Voucher to Release Loan on Loan Application: the release voucher opens without an error
    ''' box, and Posted posts it.
    ''' </summary>
    <Fact>
    Public Sub PostVoucherToReleaseLoanPostsTheVoucher()
        Dim main As MDIParent1 = MainWindow()
        Try
            PostReleaseVoucher(Of frmTranZALVATIA_View)(main, "DM/CM", "LoanApplicationToolStripMenuItem_Click_Menu", "Loan Application")
            Assert.True(CBool(Scalar("SELECT t.posted FROM loan l JOIN tran t ON l.idtran=t.idtran WHERE l.idloan=(SELECT MAX(idloan) FROM loan)")), MessagesText())
            Assert.DoesNotContain("DateTime", MessagesText())
        Finally
            CloseChildren(main)
        End Try
    End Sub

    ''' <summary>
    ''' On Loan Application - Housing, - Car, - With Share and - Modified Interest the release voucher is
    ''' a cash disbursement, which Post Voucher to Release Loan shows, posts and so releases the loan.
    ''' </summary>
    <Fact>
    Public Sub CVScreensPostTheirReleaseVoucher()
        Dim main As MDIParent1 = MainWindow()
        Try
            For Each screen As String In {"Housing", "Car", "With Share", "Modified Interest"}
                PostReleaseVoucher(Of frmTranCashDisbursementCheck_View)(main, "CASH DISBURSEMENT", "LoanApplication" & screen.Replace(" ", "").Replace("Interest", "") & "ToolStripMenuItem_Click", "Loan Application - " & screen)
                Assert.True("1 1" = CStr(Scalar("SELECT CONCAT(t.posted, ' ', l.released) FROM loan l JOIN tran t ON l.idtran=t.idtran WHERE l.idloan=(SELECT MAX(idloan) FROM loan)")), screen & ": " & MessagesText())
            Next
        Finally
            CloseChildren(main)
        End Try
    End Sub

    ''' <summary>
    ''' A saved loan (posted and released, as Select Loan lists) on number code & "S", of loan type code,
    ''' whose charges type (code) has 12% a year, 12 months and a 2% service fee rate.
    ''' </summary>
    Private Shared Function SavedLoanOfChargedType(ByVal code As String) As Integer
        Exec("INSERT INTO gl4 (idproject, gl4_code, gl4_name, debit, subsidiary) VALUES (@p0,@p1,@p1,1,1)", ProjectID, code)
        Exec("INSERT INTO loan_charges_type (loan_charges_type, idgl4, interest_rate, interest_type, terms, terms_type, service_rate) SELECT @p0, idgl4, 12, 'YEAR', 12, 'MONTH', 2 FROM gl4 WHERE gl4_code=@p0", code)
        Exec("INSERT INTO doc_num (idproject, iddoc_type, doc_num, used) VALUES (@p0,@p1,@p2,1)", ProjectID, GetDocTypeID("LOAN APPLICATION"), code & "S")
        Dim idloan As Integer = NewLoan(12000D, True)
        Exec("UPDATE loan SET idgl4=(SELECT idgl4 FROM gl4 WHERE gl4_code=@p1), iddoc_num=(SELECT iddoc_num FROM doc_num WHERE doc_num=@p2), interest_rate=12, service_rate=2 WHERE idloan=@p0", idloan, code, code & "S")
        Return idloan
    End Function

    ''' <summary>Search / on a loan screen, its Select Loan picker (T) choosing the loan given.</summary>
    Private Shared Sub SearchLoan(Of T As Form)(ByVal f As Form, ByVal idloan As Integer)
        Dim client As String = CStr(Scalar("SELECT c.client_code FROM loan l JOIN client c ON l.idclient=c.idclient WHERE l.idloan=@p0", idloan))
        OnDialog(Of T)(Sub(d)
                           CType(Field(d, "TextBoxSearch"), TextBox).Text = client
                           Raise(d, "frmSelectLoanRelease_Shown")
                           CType(Field(d, "ButtonSelectLoan"), Button).PerformClick()
                       End Sub)
        Raise(f, "ButtonSearch_Click")
    End Sub

    ''' <summary>
    ''' Loan Application - Housing keeps the housing loan account picked with its button when it
    ''' closes, so Search on its next opening lists the released loans of that account.
    ''' </summary>
    <Fact>
    Public Sub HousingSearchListsTheLoansOfTheAccountPickedBeforeTheScreenClosed()
        Dim main As MDIParent1 = MainWindow()
        Dim code As String = Unique("H")
        Dim idloan As Integer = SavedLoanOfChargedType(code)
        Try
            Dim f As Form = OpenLoanScreen(main, "LoanApplicationHousingToolStripMenuItem_Click", "Loan Application - Housing")
            AnswerPicker(Of frmSelectGL_All)(code)
            Raise(f, "ButtonGLCode_HousingLoan_Click")
            f.Close()
            f = OpenLoanScreen(main, "LoanApplicationHousingToolStripMenuItem_Click", "Loan Application - Housing")
            SearchLoan(Of frmSelectLoan_Housing)(f, idloan)
            Assert.True(idloan = CInt(Field(f, "Loan_ID")), CType(Field(f, "LabelHousingLoanCode"), Label).Text & " " & MessagesText())
        Finally
            CloseChildren(main)
        End Try
    End Sub

    ''' <summary>
    ''' Search > Select Loan on Loan Application - DM/CM Straight and - Restructure Straight loads a saved
    ''' loan whose type's charges type has a service fee rate, with no message.
    ''' </summary>
    <Fact>
    Public Sub SearchLoadsASavedLoanOnTheStraightDMCMScreens()
        Dim main As MDIParent1 = MainWindow()
        Dim idloan As Integer = SavedLoanOfChargedType(Unique("Q"))
        Try
            For Each screen As String() In {New String() {"LoanApplicationCMDMToolStripMenuItem_Click", "Loan Application - DM/CM Straight"}, New String() {"LoanApplicationRestructureToolStripMenuItem_Click", "Loan Application - Restructure Straight"}}
                Exec("UPDATE menu_options SET accessibility=1 WHERE menu_name=@p0", screen(1))
                Dim f As Form = OpenLoanScreen(main, screen(0), screen(1))
                Messages.Clear()
                SearchLoan(Of frmSelectLoanAll)(f, idloan)
                Assert.True(idloan = CInt(Field(f, "Loan_ID")) AndAlso "" = MessagesText(), screen(1) & ": " & MessagesText())
                f.Close()
            Next
        Finally
            Exec("UPDATE menu_options SET accessibility=0 WHERE menu_name IN ('Loan Application - DM/CM Straight','Loan Application - Restructure Straight')")
            CloseChildren(main)
        End Try
    End Sub

    ''' <summary>
    ''' Loan Application - Housing, Bank and Check Number picked: Create Voucher puts the check for the
    ''' net proceeds on the voucher, so Post Voucher to Release Loan posts it and releases the loan, and
    ''' the check number is used.
    ''' </summary>
    <Fact>
    Public Sub HousingReleaseVoucherPaysTheNetProceedsByThePickedCheck()
        Dim main As MDIParent1 = MainWindow()
        Dim code As String = Unique("K")
        Exec("INSERT INTO gl4 (idproject, gl4_code, gl4_name) VALUES (@p0,@p1,@p1)", ProjectID, code)
        Exec("INSERT INTO bank_our (idproject, bankname, idgl4) SELECT @p0, @p1, idgl4 FROM gl4 WHERE gl4_code=@p1", ProjectID, code)
        Exec("INSERT INTO check_num (idproject, idbank_our, check_num) SELECT @p0, idbank_our, @p1 FROM bank_our WHERE bankname=@p1", ProjectID, code)
        Try
            PostReleaseVoucher(Of frmTranCashDisbursementCheck_View)(main, "CASH DISBURSEMENT", "LoanApplicationHousingToolStripMenuItem_Click", "Loan Application - Housing", code)
            Assert.True("1 1 1" = CStr(Scalar("SELECT CONCAT(t.posted, ' ', l.released, ' ', c.used) FROM loan l JOIN tran t ON l.idtran=t.idtran JOIN check_num c ON c.check_num=@p0 WHERE l.idloan=(SELECT MAX(idloan) FROM loan)", code)), MessagesText())
        Finally
            CloseChildren(main)
        End Try
    End Sub

    ''' <summary>
    ''' Loan Application - Restructure 2, - Restructure, - Restructure Straight and - ZALVATIA 2, a bank
    ''' account picked with Bank: Create Voucher credits it with the net proceeds, so Post Voucher to
    ''' Release Loan posts the DM/CM and releases the loan.
    ''' </summary>
    <Fact>
    Public Sub DMCMReleaseVoucherPaysTheNetProceedsFromThePickedBank()
        Dim main As MDIParent1 = MainWindow()
        Dim code As String = Unique("G")
        Exec("INSERT INTO gl4 (idproject, gl4_code, gl4_name) VALUES (@p0,@p1,@p1)", ProjectID, code)
        Try
            ' Menu item, screen, and the menu option switched before it (Restructure 2 off, Restructure Straight on).
            For Each screen As String() In {New String() {"Restructure", "Restructure 2", ""}, New String() {"Restructure", "Restructure", "Restructure 2"},
                                            New String() {"Restructure", "Restructure Straight", "Restructure Straight"}, New String() {"CMDM", "ZALVATIA 2", ""}}
                Exec("UPDATE menu_options SET accessibility=@p1 WHERE menu_name=@p0", "Loan Application - " & screen(2), If(screen(2) = "Restructure 2", 0, 1))
                PostReleaseVoucher(Of frmTranZALVATIA_View)(main, "DM/CM", "LoanApplication" & screen(0) & "ToolStripMenuItem_Click", "Loan Application - " & screen(1), code)
                Assert.True("1 1 400.00" = Scalar("SELECT CONCAT(t.posted, ' ', l.released, ' ', SUM(d.credit)) FROM loan l JOIN tran t ON l.idtran=t.idtran JOIN trandet d ON d.idtran=t.idtran JOIN gl4 g ON d.idgl4=g.idgl4 AND g.gl4_code=@p0 WHERE l.idloan=(SELECT MAX(idloan) FROM loan)", code) & "", screen(1) & ": " & MessagesText())
            Next
        Finally
            Exec("UPDATE menu_options SET accessibility=1 WHERE menu_name='Loan Application - Restructure 2'")
            Exec("UPDATE menu_options SET accessibility=0 WHERE menu_name='Loan Application - Restructure Straight'")
            CloseChildren(main)
        End Try
    End Sub

    ''' <summary>
    ''' Loan Application after Search > Select Loan: a new loan (Starting Number) whose loan type the
    ''' user picks, the focus then moving on, is saved with that type's charges type and terms.
    ''' </summary>
    <Fact>
    Public Sub NewLoanAfterSearchKeepsTheChargesTypeOfItsLoanType()
        Dim main As MDIParent1 = MainWindow()
        Dim code As String = Unique("T")
        Dim idloan As Integer = SavedLoanOfChargedType(code)
        Exec("UPDATE loan SET service_amount=0 WHERE idloan=@p0", idloan)
        ' The new loan takes number code.
        Exec("INSERT INTO doc_num (idproject, iddoc_type, doc_num, used) VALUES (@p0,@p1,@p2,0)", ProjectID, GetDocTypeID("LOAN APPLICATION"), code)
        Try
            Dim f As Form = OpenLoanScreen(main, "LoanApplicationToolStripMenuItem_Click_Menu", "Loan Application")
            SearchLoan(Of frmSelectLoanAll)(f, idloan)
            AnswerPicker(Of frmSelectStartingNumberLoan)(code)
            Raise(f, "ButtonStartingNumber_Click")
            Dim types As ComboBox = CType(Field(f, "ComboBoxLoanType"), ComboBox)
            types.Focus()
            types.SelectedValue = Scalar("SELECT idgl4 FROM gl4 WHERE gl4_code=@p0", code)
            CType(Field(f, "TextBoxInterestRate"), TextBox).Focus()
            Messages.Clear()
            Raise(f, "ButtonSave_Click")
            Assert.Equal(code & " 12 Loan Application: Save successful.", Scalar("SELECT CONCAT(IFNULL(t.loan_charges_type,'none'),' ',l.terms) FROM loan l JOIN doc_num d ON l.iddoc_num=d.iddoc_num LEFT JOIN loan_charges_type t ON l.idloan_charges_type=t.idloan_charges_type WHERE d.doc_num=@p0", code) & " " & MessagesText())
        Finally
            CloseChildren(main)
        End Try
    End Sub

    ''' <summary>
    ''' Net Proceeds > Compute on a 90-day loan books a 12% interest-rate charge that has no days
    ''' divisor (0, the column default) over a 360-day year, 360.00, instead of dividing by zero.
    ''' </summary>
    <Fact>
    Public Sub ComputeProratesADayRateChargeWithNoDaysDivisorOver360Days()
        EnsureAdmin()
        Dim main As MDIParent1 = MainWindow()
        Dim want As New List(Of String), got As New List(Of String)
        Try
            For Each caption As String In MenuItemOf.Keys
                Dim code As String = Unique("D")
                Exec("INSERT INTO gl4 (idproject, gl4_code, gl4_name, debit) VALUES (@p0,@p1,@p1,1)", ProjectID, code & "C")
                Dim charge As Object = Scalar("SELECT idgl4 FROM gl4 WHERE gl4_code=@p0", code & "C")
                Exec("INSERT INTO gl4 (idproject, gl4_code, gl4_name, debit, subsidiary) VALUES (@p0,@p1,@p1,1,1)", ProjectID, code & "L")
                Dim account As Object = Scalar("SELECT idgl4 FROM gl4 WHERE gl4_code=@p0", code & "L")
                Exec("INSERT INTO loan_charges_type (loan_charges_type, idgl4, interest_rate, interest_type, terms, terms_type, service_rate) VALUES (@p0,@p1,12,'YEAR',90,'DAY',0)", code, account)
                Dim charges As Object = Scalar("SELECT MAX(idloan_charges_type) FROM loan_charges_type")
                Exec("INSERT INTO loan_charges (idloan_charges_type, idgl4, percent, percentage, interest_rate, amount, debit, net_proceed) VALUES (@p0,@p1,12,1,1,0,0,1)", charges, charge)
                Dim idloan As Integer = NewLoan(12000D)
                Exec("UPDATE loan SET idgl4=@p1, idloan_charges_type=@p2, interest_rate=12, service_rate=0, service_amount=0, terms=90, idusers=@p3, " &
                     "first_paydate='2026-02-05', maturity='2026-04-05', date_created=NOW() WHERE idloan=@p0", idloan, account, charges, gsUserID)
                Dim f As Form = OpenVersion(main, caption)
                SetLoanID(f, idloan)
                CallPrivate(f, "RefreshLoan")
                SetField(f, "terms_type", "DAY")
                Messages.Clear()
                Raise(f, "ButtonCompute_Click")
                want.Add(caption & ": 360.00")
                got.Add(caption & ": " & CStr(Scalar("SELECT ROUND(SUM(credit),2) FROM trandet_netproceed WHERE idloan=@p0 AND idgl4=@p1", idloan, charge) & "") & If(MessagesText() = "", "", " " & MessagesText()))
                CloseChildren(main)
            Next
        Finally
            CloseVersions(main)
        End Try
        Assert.Equal(String.Join(vbLf, want), String.Join(vbLf, got))
    End Sub

End Class
