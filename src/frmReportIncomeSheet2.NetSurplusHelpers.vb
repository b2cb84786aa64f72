' Sets up the per-project state of the consolidated income report and supplies the helpers that
' fill it: net surplus to the end of the picked month and to the same month a year earlier, the
' GRF flag and net unrealized account for each of ten project slots, and that account's
' year-to-date balance. Every figure is read from posted, uncancelled transactions through
' ReportFill, and a failed query shows a message and yields 0. The constructor must run before any
' of these helpers, because they write into the ten-slot arrays it allocates. SpellNumber turns an
' amount into words through GetHundreds, GetTens and GetDigit.
Partial Public Class frmReportIncomeSheet2

    ''' <summary>
    ''' Builds the controls, then the command, adapter, data sets and the ten-slot arrays the
    ''' report steps fill, and joins the form's event methods.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        dtConsolidated = New DataTable
        dtConsolidated_Detail = New DataTable
        ' ReDim with upper bound 9 gives ten elements, 0 to 9, matching the 0 To 9 loop in
        ' Get_GRF_Values.
        ReDim project_id_array(9)
        myDataSetProcessed = New dsBalanceSheetConsolidated
        myCommand = New MySql.Data.MySqlClient.MySqlCommand
        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
        dsProject1 = New DataSet
        dsProject2 = New DataSet
        dsProject3 = New DataSet
        dsProject4 = New DataSet
        dsProject5 = New DataSet
        dsProject6 = New DataSet
        dsProject7 = New DataSet
        dsProject8 = New DataSet
        dsProject9 = New DataSet
        dsProject10 = New DataSet
        dsProject1_Last = New DataSet
        dsProject2_Last = New DataSet
        dsProject3_Last = New DataSet
        dsProject4_Last = New DataSet
        dsProject5_Last = New DataSet
        dsProject6_Last = New DataSet
        dsProject7_Last = New DataSet
        dsProject8_Last = New DataSet
        dsProject9_Last = New DataSet
        dsProject10_Last = New DataSet
        ' Each array below holds one value per project slot; the _Last arrays hold the same figure
        ' for the same month one year earlier.
        ReDim ProjectNetSurplus(9)
        ReDim ProjectNetSurplus_Last(9)
        ReDim GRF_Value(9)
        ReDim GRF_Current_YTD_Balance(9)
        ReDim GRF_Current_YTD_Balance_Last(9)
        ReDim NetAfterGRF(9)
        ReDim NetAfterGRF_Last(9)
        ReDim Unrealized_Id(9)
        ReDim Net_Unrealized_Current_YTD_Balance(9)
        ReDim Net_Unrealized_Current_YTD_Balance_Last(9)
        ReDim NetAfterUnrealized(9)
        ReDim NetAfterUnrealized_Last(9)
        ReDim Annualized(9)
        ReDim Annualized_Last(9)
        dtUndividedProfits = New DataTable
        ReDim Project_Included(9)
        myTable = New DataTable
        ReDim ProjectNameHeader(9)
        ' The Load and FormClosed events reach these methods only through these AddHandler lines,
        ' not through Handles clauses.
        AddHandler Me.Load, AddressOf frmReportBalanceSheetConsolidated2LP_Load
        AddHandler Me.FormClosed, AddressOf frmReportItemizedOtherAssetsLP2_FormClosed
    End Sub

    ''' <summary>
    ''' Last day of the picked month one year earlier, set by FillData_LastYear for the report's
    ''' last-year column headings.
    ''' </summary>
    Dim LastYearMonthDate_Report As Date
    Dim printing_para As ModulePrintingSetup.PRINTING_SETUP_DATA
    Dim signatories_para As ModulePrintingSetup.SIGNATORIES_SETUP_DATA
    ''' <summary>
    ''' One dialog instance serves the form for its whole life; its VisibleChanged handler rereads
    ''' the settings on every ShowDialog, so reuse still shows the values passed just before.
    ''' </summary>
    Dim fPrintingSetup As frmPrintingSetupPerReport = New frmPrintingSetupPerReport
    Dim fSignatories As frmSignatories = New frmSignatories

    Private Sub ButtonPrintingSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrintingSetup.Click
        ' The dialog reads both keys when it becomes visible, so they must be set before
        ' ShowDialog; this pair identifies the stored font settings.
        fPrintingSetup.document_type_pass = "FINANCIAL CONDITION"
        fPrintingSetup.description_pass = "BALANCE SHEET"
        fPrintingSetup.ShowDialog()
    End Sub

    Private Sub ButtonSignatoriesSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSignatoriesSetup.Click
        fSignatories.document_pass = "FINANCIAL CONDITION"
        fSignatories.ShowDialog()
    End Sub

    ''' <summary>
    ''' Reads the GRF/Unrealized Gain Setup (frmGRFSetup) for the ten project slots: slot i takes
    ''' the GRF account report_consolidated_grf_(i+1) (GRF applies when one is set) and the net unrealized account
    ''' report_consolidated_net_(i+1).
    ''' </summary>
    Private Sub Get_GRF_Values()
        For i As Integer = 0 To 9
            ' Appending "" turns a Nothing result into "", so the slot is flagged only when a GRF
            ' account is actually set; slot 0 reads report_consolidated_grf_1.
            GRF_Value(i) = (GetVariableValues("report_consolidated_grf_" & (i + 1).ToString) & "") <> ""
            ' An empty id means no net unrealized account, and Get_Net_Unrealized_YTD then returns
            ' 0 for that slot without querying.
            Unrealized_Id(i) = GetVariableValues("report_consolidated_net_" & (i + 1).ToString) & ""
        Next
    End Sub

    ''' <summary>
    ''' Net surplus to the end of the picked month: income and expense (level 1 ids 4 and 5)
    ''' credits less debits of the project's posted entries, leaving out document types 5 and 6.
    ''' </summary>
    Private Function Get_NetSurplus(ByVal project_id As Integer) As Double
        ' The end date is the last day of the picked month, so a pick in February of a leap year
        ' ends on day 29.
        Dim end_date As Date = New Date(Year(DateTimePicker1.Value), Month(DateTimePicker1.Value), Date.DaysInMonth(Year(DateTimePicker1.Value), Month(DateTimePicker1.Value)))
        Return Get_NetSurplus_To(project_id, end_date)
    End Function

    Private Function Get_NetSurplus_LastYear(ByVal project_id As Integer) As Double
        Dim y As Integer = Year(DateTimePicker1.Value) - 1
        ' DaysInMonth uses the earlier year, so February then ends on 28 when that year is not a
        ' leap year.
        Dim end_date As Date = New Date(y, Month(DateTimePicker1.Value), Date.DaysInMonth(y, Month(DateTimePicker1.Value)))
        Return Get_NetSurplus_To(project_id, end_date)
    End Function

    Private Function Get_NetSurplus_To(ByVal project_id As Integer, ByVal doc_date As Date) As Double
        Get_NetSurplus_To = 0
        Try
            Dim dt As New DataTable
            ' There is no lower date bound, so the sum is cumulative up to doc_date; both the
            ' transaction and the account must belong to the project.
            ReportFill(dt, "select sum(td.debit) as total_debit, sum(td.credit) as total_credit from trandet td left join tran t on td.idtran=t.idtran left join gl4 g on td.idgl4=g.idgl4 left join gl3 g3 on g.idgl3=g3.idgl3 left join gl2 g2 on g3.idgl2=g2.idgl2 left join gl1 g1 on g2.idgl1=g1.idgl1 where(t.idproject = @idproject) and g.idproject = @idproject and t.posted=1 and t.cancelled=0 and (g1.idgl1=4 or g1.idgl1=5) and (t.doc_date <= @doc_date and t.iddoc_type <> '5' and t.iddoc_type <> '6') ",
                "@idproject", project_id, "@doc_date", Format(doc_date, "yyyy-MM-dd"))
            ' SUM yields NULL when no row matches, so this test keeps the result at the 0 set
            ' above for an empty ledger.
            If dt.Rows.Count > 0 AndAlso Not IsDBNull(dt.Rows(0).Item("total_debit")) Then
                ' Income and expense are netted as credits less debits: credits of 150,000 against
                ' debits of 120,000 give a surplus of 30,000.
                Get_NetSurplus_To = CDbl(dt.Rows(0).Item("total_credit")) - CDbl(dt.Rows(0).Item("total_debit"))
            End If
        Catch ex As Exception
            ' A failed query is reported and 0 is returned, because the result was set to 0 before
            ' the Try.
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Year-to-date balance (credits less debits, from January 1 to the end of the picked month)
    ''' of the project's net unrealized account set in GRF/Unrealized Gain Setup; 0 when none is set.
    ''' </summary>
    Private Function Get_Net_Unrealized_Balance(ByVal project_id As String, ByVal idgl4 As String) As Decimal
        Return Get_Net_Unrealized_YTD(project_id, idgl4, Year(DateTimePicker1.Value))
    End Function

    Private Function Get_Net_Unrealized_Balance_Last(ByVal project_id As String, ByVal idgl4 As String) As Decimal
        Return Get_Net_Unrealized_YTD(project_id, idgl4, Year(DateTimePicker1.Value) - 1)
    End Function

    Private Function Get_Net_Unrealized_YTD(ByVal project_id As String, ByVal idgl4 As String, ByVal y As Integer) As Decimal
        Get_Net_Unrealized_YTD = 0
        ' With no account configured the balance is 0 and no query is run.
        If idgl4 Is Nothing OrElse idgl4 = "" Then Exit Function
        Try
            Dim m As Integer = Month(DateTimePicker1.Value)
            Dim dt As New DataTable
            ' IFNULL makes a period with no rows return 0; the range runs from January 1 of year y
            ' to the last day of the picked month in that year, so a March pick covers January 1
            ' to March 31.
            ReportFill(dt, "SELECT IFNULL(SUM(td.credit) - SUM(td.debit), 0) AS balance FROM trandet td LEFT JOIN tran t ON td.idtran=t.idtran" &
                " WHERE t.idproject=@idproject AND td.idgl4=@idgl4 AND t.posted='1' AND t.cancelled='0' AND t.doc_date BETWEEN @date_from AND @date_to",
                "@idproject", project_id, "@idgl4", idgl4, "@date_from", New Date(y, 1, 1), "@date_to", New Date(y, m, Date.DaysInMonth(y, m)))
            If dt.Rows.Count > 0 Then Get_Net_Unrealized_YTD = CDec(dt.Rows(0)("balance"))
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Separates the cents from the whole part, then walks the whole part in groups of three digits
    ''' from the right, putting each group's scale word from Place after its words.
    ''' </summary>
    Public Function SpellNumber(ByVal MyNumber As String) As String
        'For Advanced Users
        ' 
        ' You can Set a maximum of 99,999,999,999.99 in the MyNumber parameter
        '
        Dim Dollars, Cents, Temp As String
        Dim DecimalPlace, Count As Integer
        Dim Place(9) As String
        Place(2) = " Thousand "
        Place(3) = " Million "
        Place(4) = " Billion "
        Place(5) = " Trillion "
        ' String representation of amount.
        MyNumber = Trim(Str(MyNumber))
        ' Position of decimal place 0 if none.
        DecimalPlace = InStr(MyNumber, ".")

        ' Take the cents and set MyNumber to Dollar Amount.
        If DecimalPlace > 0 Then
            ' Cents keep the first two decimal digits, padded with zeros, so ".5" becomes "50".
            Cents = Microsoft.VisualBasic.Left(Mid(MyNumber, DecimalPlace + 1) & "00", 2)
            MyNumber = Trim(Microsoft.VisualBasic.Left(MyNumber, DecimalPlace - 1))
        End If

        ' Count starts at 1 for the lowest group; Place(1) is never set, so that group gets no
        ' scale word, while groups 2 to 5 get Thousand to Trillion.
        Count = 1
        Do While MyNumber <> ""
            Temp = GetHundreds(Microsoft.VisualBasic.Right(MyNumber, 3))
            ' Each group is put before the words built so far, so 1234 goes "Two Hundred Thirty
            ' Four", then "One Thousand Two Hundred Thirty Four".
            If Temp <> "" Then Dollars = Temp & Place(Count) & Dollars
            If Len(MyNumber) > 3 Then
                MyNumber = Microsoft.VisualBasic.Left(MyNumber, Len(MyNumber) - 3)
            Else
                MyNumber = ""
            End If
            Count = Count + 1
        Loop

        ' A whole part that yields no words, such as zero, is written as "No".
        Select Case Dollars
            Case ""
                Dollars = "No"
            Case "One"
                Dollars = "One"
            Case Else
        End Select

        ' With no decimal point Cents is never assigned, and Nothing compares equal to "", so the
        ' amount ends in " Pesos Only".
        Select Case Cents
            Case ""
                Cents = " Pesos Only"
            Case "One"
                Cents = " and One Cent Pesos"
            Case Else
                ' The cents are written as a fraction of 100: "50" gives " and 50/100 Pesos".
                Cents = " and " & Cents & "/100 Pesos"
        End Select

        SpellNumber = Dollars & Cents

    End Function

    ' Converts a number from 100-999 into text 
    Public Function GetHundreds(ByVal MyNumber As String) As String
        Dim Result As String
        ' An all-zero group returns "" so it adds neither words nor a scale word, as in the middle
        ' group of 1,000,000; shorter groups are then padded, "5" to "005".
        If Val(MyNumber) = 0 Then Return ""
        MyNumber = Microsoft.VisualBasic.Right("000" & MyNumber, 3)

        ' Convert the hundreds place.
        If Mid(MyNumber, 1, 1) <> "0" Then
            Result = GetDigit(Mid(MyNumber, 1, 1)) & " Hundred "
        End If

        ' Convert the tens and ones place.
        If Mid(MyNumber, 2, 1) <> "0" Then
            ' A nonzero tens digit sends the last two digits to GetTens; otherwise only the ones
            ' digit is spelled.
            Result = Result & GetTens(Mid(MyNumber, 2))
        Else
            Result = Result & GetDigit(Mid(MyNumber, 3))
        End If

        GetHundreds = Result
    End Function

    ' Converts a number from 10 to 99 into text. 
    Public Function GetTens(ByVal TensText As String) As String
        Dim Result As String
        Result = "" ' Null out the temporary function value.
        ' A leading 1 means 10 to 19, whose words come whole from the table below.
        If Val(Microsoft.VisualBasic.Left(TensText, 1)) = 1 Then ' If value between 10-19...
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
                Case Else
            End Select
        Else ' If value between 20-99...
            Select Case Val(Microsoft.VisualBasic.Left(TensText, 1))
                Case 2 : Result = "Twenty "
                Case 3 : Result = "Thirty "
                Case 4 : Result = "Forty "
                Case 5 : Result = "Fifty "
                Case 6 : Result = "Sixty "
                Case 7 : Result = "Seventy "
                Case 8 : Result = "Eighty "
                Case 9 : Result = "Ninety "
                Case Else
            End Select
            ' The ones word follows the tens word, so "47" gives "Forty Seven" and "40" gives
            ' "Forty " with nothing after it.
            Result = Result & GetDigit(Microsoft.VisualBasic.Right(TensText, 1)) ' Retrieve ones place.
        End If
        GetTens = Result
    End Function

    Public Function GetDigit(ByVal Digit As String) As String
        ' Val of "0" or of a non-digit is 0, which falls to Case Else and yields an empty word.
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
