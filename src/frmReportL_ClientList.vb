' Builds and shows one of several client-list reports for a chosen day, client type and project.
' Load sets the caption, the date pickers and the two filter combos from ReportMode. RefreshReport
' then calls FillReport, which clears both data sets and fills only the table that ReportTable
' later returns, so the totals line and the viewer read the same rows. Both queries splice in the
' share balance subquery and the as-of filter. These pieces rely on the alias c for the client
' table and on the @date_to, @idclient_type and @idproject parameters.
Imports Microsoft.Reporting.WinForms

''' <summary>
''' Client lists as of a day: the clients entered by the day and not closed before it, with their
''' share capital balance (credits less debits of their share accounts up to the day). ReportMode:
''' "Client List" and "Spreadsheet" (the same list, one line per client with no grouping)
''' (dsMembersList); "Membership" the same list with the members (membership date by the day) first,
''' then the clients with no membership (dsMembersList); "All Fields" every field of the client
''' record (dsBirthday); "Birthday" the clients whose birthday (month and day) falls between the
''' two dates, in birthday order (dsBirthday).
''' </summary>
Public Class frmReportL_ClientList

    ''' <summary>
    ''' Set by the caller before the form loads; any value other than the four named ones falls to
    ''' the plain client list in Load, FillReport and ReportTable alike.
    ''' </summary>
    Public ReportMode As String = "Client List"
    ''' <summary>
    ''' Both data sets live as long as the form and are cleared at the start of each fill, so a
    ''' refresh replaces rows instead of adding to them.
    ''' </summary>
    Public myDataSet As New dsMembersList
    Public myDataSetBirthday As New dsBirthday

    Public Const SqlClientTypes As String = "SELECT idclient_type AS id, client_type AS name FROM client_type ORDER BY client_type"

    ''' <summary>The client's share capital balance as of @date_to.</summary>
    Public Const SqlShareBalance As String = "(SELECT IFNULL(SUM(td.credit - td.debit), 0) FROM account_register a JOIN gl4 gs ON a.idgl4=gs.idgl4" &
        " JOIN trandet_account ta ON ta.idaccount_register=a.idaccount_register JOIN trandet td ON td.idtrandet=ta.idtrandet" &
        " JOIN tran t ON td.idtran=t.idtran WHERE a.idclient=c.idclient AND gs.share=1 AND t.posted='1' AND t.cancelled='0' AND t.doc_date <= @date_to)"

    ''' <summary>Clients entered by @date_to, not closed before it, of the type and project chosen.</summary>
    Public Const SqlClientsAsOf As String = " WHERE (c.date_created IS NULL OR DATE(c.date_created) <= @date_to)" &
        " AND NOT (IFNULL(c.closed, 0) = 1 AND IFNULL(c.date_closed, @date_to) <= @date_to)" &
        " AND (@idclient_type='0' OR c.idclient_type=@idclient_type) AND (@idproject='0' OR c.idproject=@idproject)"

    ''' <summary>
    ''' Select list of the All Fields and Birthday modes; it ends without a comma, so FillReport
    ''' adds one before the balance subquery. Id and flag columns are cast to CHAR and dates
    ''' formatted as text; birthday keeps month and day only ('%m-%d') while birthdate keeps the
    ''' full date.
    ''' </summary>
    Public Const SqlAllFields As String =
        "c.client_code AS client_code, c.account_name AS account_name, DATE_FORMAT(c.birthdate, '%m-%d') AS birthday, " &
        "DATE_FORMAT(c.membership, '%Y-%m-%d') AS membership, c.employee_id AS employee_id, c.atm_number AS atm_number, " &
        "c.lastname AS lastname, c.firstname AS firstname, c.midname AS midname, " &
        "DATE_FORMAT(c.birthdate, '%Y-%m-%d') AS birthdate, c.spousename AS spousename, c.education AS education, " &
        "c.occupation AS occupation, c.street AS street, c.town AS town, c.city AS city, c.country AS country, " &
        "c.zipcode AS zipcode, c.businessname AS businessname, c.businesstype AS businesstype, " &
        "c.businessstreet AS businessstreet, c.businesstown AS businesstown, c.businesscity AS businesscity, " &
        "c.businesscountry AS businesscountry, c.businesszipcode AS businesszipcode, " &
        "c.businesstelephone AS businesstelephone, c.businessfax AS businessfax, c.telephonehome AS telephonehome, " &
        "c.mobilephone AS mobilephone, c.email AS email, CAST(c.withvehicle AS CHAR) AS withvehicle, " &
        "CAST(c.exclude AS CHAR) AS exclude, CAST(c.idgroup_area AS CHAR) AS idgroup_area, " &
        "CAST(c.idcluster AS CHAR) AS idcluster, CAST(c.idrank AS CHAR) AS idrank, CAST(c.idusers AS CHAR) AS idusers, " &
        "CAST(c.closed AS CHAR) AS closed, DATE_FORMAT(c.date_created, '%Y-%m-%d %H:%i') AS date_created, " &
        "DATE_FORMAT(c.last_update, '%Y-%m-%d %H:%i') AS last_update, " &
        "CAST(c.idclient_category AS CHAR) AS idclient_category, CAST(c.idcivil_status AS CHAR) AS idcivil_status, " &
        "CAST(c.idgender AS CHAR) AS idgender, CAST(c.supplier AS CHAR) AS supplier, " &
        "CAST(c.idclient_type AS CHAR) AS idclient_type, CAST(c.idclient_branch AS CHAR) AS idclient_branch, " &
        "c.incase_name AS incase_name, c.incase_address AS incase_address, c.incase_telephone AS incase_telephone, " &
        "c.incase_relation AS incase_relation, c.idno_tin AS idno_tin, c.idno_sss AS idno_sss, " &
        "c.idno_passport AS idno_passport, CAST(c.in_good_standing AS CHAR) AS in_good_standing, " &
        "CAST(c.voting_right AS CHAR) AS voting_right, '' AS idbank_branch, " &
        "CAST(c.damayan_member AS CHAR) AS damayan_member, CAST(c.subscribed_capital AS CHAR) AS subscribed_capital, " &
        "DATE_FORMAT(c.date_closed, '%Y-%m-%d') AS date_closed, " &
        "DATE_FORMAT(c.date_change_status, '%Y-%m-%d') AS date_change_status, " &
        "CAST(c.idcollector AS CHAR) AS idcollector, c.health_care AS health_care, c.idno_philhealth AS idno_philhealth, " &
        "c.idno_pagibig AS idno_pagibig, c.idno_driverslicense AS idno_driverslicense, c.idno_pnp AS idno_pnp, " &
        "c.idno_policeclearance AS idno_policeclearance, c.idno_postalid AS idno_postalid "

    ''' <summary>
    ''' Birthday mode uses both pickers as a month-and-day range, defaulting to the whole current
    ''' month (in a 30-day month, the 1st to the 30th via DaysInMonth); the other modes report as of
    ''' today.
    ''' </summary>
    Private Sub frmReportL_ClientList_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Select Case ReportMode
            Case "Spreadsheet" : Me.Text = "Client List (for Spreadsheet)"
            Case "Membership" : Me.Text = "Client List - Membership"
            Case "All Fields" : Me.Text = "Client List - All Fields"
            Case "Birthday" : Me.Text = "Birthday List"
            Case Else : Me.Text = "Client List"
        End Select
        ' The caption is also the report title and, in RefreshReport, the source of the report
        ' file name, so changing these captions changes which report definition is loaded.
        LabelTitle.Text = Me.Text
        If ReportMode = "Birthday" Then
            LabelFrom.Text = "Birthdays from"
            LabelTo.Text = "to"
            DateTimePickerFrom.Value = New Date(Today.Year, Today.Month, 1)
            DateTimePickerTo.Value = New Date(Today.Year, Today.Month, Date.DaysInMonth(Today.Year, Today.Month))
        Else
            ' Outside Birthday mode the From value is still passed to FillReport, but the queries
            ' run in those modes do not refer to it.
            LabelFrom.Visible = False
            DateTimePickerFrom.Visible = False
            DateTimePickerTo.Value = Today
        End If
        ' The two combos are read again on each refresh, so a changed filter takes effect only
        ' when Refresh is clicked.
        ReportFillCombo(ComboBoxFilter, SqlClientTypes)
        ReportFillCombo(ComboBoxFilter2, ReportSqlProjects)
    End Sub

    ''' <summary>The table this variant fills.</summary>
    Public ReadOnly Property ReportTable() As DataTable
        Get
            ' RefreshReport compares the returned table by reference with MembersList to pick the
            ' balance column and data set name, so the mode lists here and in FillReport must stay
            ' in step.
            If ReportMode = "All Fields" OrElse ReportMode = "Birthday" Then Return myDataSetBirthday.BirthdayList
            Return myDataSet.MembersList
        End Get
    End Property

    Public Sub FillReport(ByVal date_from As Date, ByVal date_to As Date, ByVal idclient_type As String, ByVal idproject As String)
        myDataSet.MembersList.Clear()
        myDataSetBirthday.BirthdayList.Clear()
        Select Case ReportMode
            Case "All Fields", "Birthday"
                Dim birthdays As String = ""
                Dim order As String = " ORDER BY c.account_name"
                If ReportMode = "Birthday" Then
                    ' Month and day only; a range that passes the year end wraps around.
                    If Format(date_from, "MMdd") <= Format(date_to, "MMdd") Then
                        ' Both MMdd strings are zero-padded, so text order matches calendar order:
                        ' 03-01 to 03-31 gives '0301' <= '0331' and a plain BETWEEN. A NULL
                        ' birthdate formats to NULL and matches no range.
                        birthdays = " AND DATE_FORMAT(c.birthdate, '%m%d') BETWEEN @md_from AND @md_to"
                    Else
                        ' For a range such as 1 December to 15 January, '1201' > '0115', so a
                        ' birthday matches when it is on or after '1201' or on or before '0115'.
                        birthdays = " AND (DATE_FORMAT(c.birthdate, '%m%d') >= @md_from OR DATE_FORMAT(c.birthdate, '%m%d') <= @md_to)"
                    End If
                    ' In a wrapped range the test (md < @md_from) is 0 for the December part and 1
                    ' for the January part, so '1225' sorts before '0105'. Ties fall back to
                    ' account name.
                    order = " ORDER BY DATE_FORMAT(c.birthdate, '%m%d') " & If(Format(date_from, "MMdd") <= Format(date_to, "MMdd"), "", "< @md_from, DATE_FORMAT(c.birthdate, '%m%d')") & ", c.account_name"
                End If
                ' The balance alias is balances here and balance in the list query, matching the
                ' two tables; RefreshReport sums by these names.
                ReportFill(myDataSetBirthday.BirthdayList,
                    "SELECT " & SqlAllFields & ", " & SqlShareBalance & " AS balances FROM client c" & SqlClientsAsOf & birthdays & order,
                    "@date_to", date_to.Date, "@idclient_type", idclient_type, "@idproject", idproject,
                    "@md_from", Format(date_from, "MMdd"), "@md_to", Format(date_to, "MMdd"))
            Case Else
                Dim order As String = " ORDER BY c.account_name"
                ' The boolean is 0 for clients who are members by @date_to, so they come first in
                ' membership date order. Clients with no membership or a later one follow, ordered
                ' by membership date and then name.
                If ReportMode = "Membership" Then order = " ORDER BY (c.membership IS NULL OR c.membership > @date_to), c.membership, c.account_name"
                ' Lookups are correlated subqueries with LIMIT 1, so a client with a missing
                ' reference gets NULL instead of being dropped as with an inner join. Category and
                ' gender fall back to the client's own text columns. Membership is blank when the
                ' client is not a member by @date_to, which the Membership totals count on.
                ReportFill(myDataSet.MembersList,
                    "SELECT c.client_code, c.account_name AS client_name, " & SqlShareBalance & " AS balance," &
                    " IFNULL((SELECT cc.client_category FROM client_category cc WHERE cc.idclient_category=c.idclient_category LIMIT 1), c.client_category) AS category," &
                    " (SELECT ct.client_type FROM client_type ct WHERE ct.idclient_type=c.idclient_type LIMIT 1) AS client_type," &
                    " IF(c.membership IS NULL OR c.membership > @date_to, '', DATE_FORMAT(c.membership, '%Y-%m-%d')) AS membership," &
                    " DATE_FORMAT(c.date_created, '%Y-%m-%d') AS date_created, DATE_FORMAT(c.birthdate, '%Y-%m-%d') AS birthdate," &
                    " (SELECT r.rank FROM `rank` r WHERE r.idrank=c.idrank LIMIT 1) AS `rank`," &
                    " (SELECT ga.group_area FROM group_area ga WHERE ga.idgroup_area=c.idgroup_area LIMIT 1) AS group_area," &
                    " IFNULL((SELECT gd.gender FROM gender gd WHERE gd.idgender=c.idgender LIMIT 1), c.gender) AS gender," &
                    " (SELECT CONCAT(co.surname, ', ', co.firstname) FROM collector co WHERE co.idcollector=c.idcollector LIMIT 1) AS collector" &
                    " FROM client c" & SqlClientsAsOf & order,
                    "@date_to", date_to.Date, "@idclient_type", idclient_type, "@idproject", idproject)
        End Select
    End Sub

    ''' <summary>
    ''' Fills, totals and shows the report in that order; any error goes to a message box, and
    ''' Finally restores the cursor either way.
    ''' </summary>
    Private Sub RefreshReport()
        Try
            Me.Cursor = Cursors.WaitCursor
            FillReport(DateTimePickerFrom.Value, DateTimePickerTo.Value, ReportComboValue(ComboBoxFilter), ReportComboValue(ComboBoxFilter2))
            Dim table As DataTable = ReportTable
            ' The column names differ between the two tables, so the total must pick the name by
            ' table.
            Dim balance_column As String = If(table Is myDataSet.MembersList, "balance", "balances")
            Dim total As Decimal = ReportSum(table, balance_column)
            LabelTotals.Text = "Clients: " & table.Rows.Count & "   Share Capital: " & Format(total, "#,##0.00")
            If ReportMode = "Membership" Then
                ' Members are rows with non-empty membership text; the second filter counts both
                ' blank and NULL membership as no membership.
                LabelTotals.Text &= "   Members: " & table.Select("membership <> ''").Length & "   No Membership: " & table.Select("membership = '' OR membership IS NULL").Length
            End If
            Dim ds_name As String = If(table Is myDataSet.MembersList, "dsMembersList_MembersList", "dsBirthday_BirthdayList")
            ' The embedded report name is the caption with spaces, hyphens and brackets removed:
            ' 'Client List - All Fields' gives ReportClientListAllFields.rdlc, and 'Client List
            ' (for Spreadsheet)' gives ReportClientListforSpreadsheet.rdlc.
            Dim resource As String = "PririBex.Report" & Me.Text.Replace(" ", "").Replace("-", "").Replace("(", "").Replace(")", "") & ".rdlc"
            ' DateRange is filled only in Birthday mode, where it shows month and day without the
            ' year; TotalBalance is the unformatted decimal text.
            ReportShow(ReportViewer1, resource, Me.Text, ds_name, table,
                "ReportTitle", Me.Text, "DateAsOf", Format(DateTimePickerTo.Value, "MMMM dd, yyyy"),
                "DateRange", If(ReportMode = "Birthday", Format(DateTimePickerFrom.Value, "MMMM dd") & " - " & Format(DateTimePickerTo.Value, "MMMM dd"), ""),
                "TotalBalance", total.ToString)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub ButtonRefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonRefresh.Click
        RefreshReport()
    End Sub

    Private Sub ButtonPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonPrint.Click
        ' Prints whatever the viewer last rendered; nothing is refetched first.
        ReportViewer1.PrintDialog()
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
