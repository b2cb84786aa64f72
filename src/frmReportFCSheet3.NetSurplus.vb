' Totals posted, uncancelled ledger movements for a project up to a month-end cutoff and returns
' credits minus debits as a net surplus. One function uses the month picked in DateTimePicker1 and
' the other uses the same month a year earlier. Both reuse the shared myData table and the form's
' myCommand and myAdapter, so their parameters and rows are reset on each call.
Imports MySql.Data.MySqlClient

Partial Public Class frmReportFCSheet3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both functions set this to zero, but they pass their results back as return values rather
    ''' than storing them here.
    ''' </summary>
    Private Net_Surplus As Double

    ''' <summary>
    ''' Shared result buffer that both functions clear and refill, so only one query's rows are in
    ''' it at a time.
    ''' </summary>
    Private myData As DataTable

    ' Net Surplus position
    Private Function Get_NetSurplus(ByVal project_id As Integer) As Double
        Dim total_surplus As Double
        Dim year_, month_, days_ As Integer
        Dim date_to_ As Date

        Dim days As String

        Dim total_debit_, total_credit_ As Double
        Dim total_surplus_, total_deficit_ As Double

        Try
            total_surplus = 0

            year_ = 0
            month_ = 0

            year_ = Year(DateTimePicker1.Value)
            month_ = Month(DateTimePicker1.Value)

            ' Moves the cutoff to month-end, for example February 2024 gives 29 and a date of
            ' 2024-2-29.
            days_ = Date.DaysInMonth(year_, month_)
            days = days_.ToString

            date_to_ = CDate(year_.ToString + "-" + month_.ToString + "-" + days)

            ' Fill appends rows to any already there, so clearing first makes row 0 this query's
            ' totals.
            myData.Clear()

            ' An aggregate with no GROUP BY yields a single row, whose sums are NULL when no
            ' transactions match the project, account, status, date and document-type filters.
            myCommand.CommandText = "select sum(td.debit) as total_debit, sum(td.credit) as total_credit " _
                + "from trandet td " _
                + "left join tran t on td.idtran=t.idtran " _
                + "left join gl4 g on td.idgl4=g.idgl4 " _
                + "left join gl3 g3 on g.idgl3=g3.idgl3 " _
                + "left join gl2 g2 on g3.idgl2=g2.idgl2 " _
                + "left join gl1 g1 on g2.idgl1=g1.idgl1 " _
                + "left join doc_type dt on t.iddoc_type=dt.iddoc_type" _
                + " where(t.idproject = @project_id)" _
                + " and g.idproject = @project_id " _
                + " and t.posted=1 and t.cancelled=0 and (g1.idgl1=4 or g1.idgl1=5) " _
                + "and (t.doc_date <= @date_to and t.iddoc_type <> '5' and t.iddoc_type <> '6') "
            ' The command object is shared, so parameters from an earlier call must go before new
            ' ones are added.
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@project_id", project_id)
            ' Sends the cutoff as a yyyy-MM-dd string, so the `<=` comparison includes the whole
            ' final day's documents.
            myCommand.Parameters.AddWithValue("@date_to", Format(date_to_, "yyyy-MM-dd"))

            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)

            Net_Surplus = 0

            total_surplus_ = 0
            total_deficit_ = 0
            With myData
                If .Rows.Count > 0 Then

                    total_debit_ = 0
                    total_credit_ = 0

                    ' The sums are NULL when nothing matched, so the totals stay 0 and the result
                    ' is 0.
                    If Not IsDBNull(.Rows(0)("total_debit")) Then
                        total_debit_ = .Rows(0)("total_debit")
                        total_credit_ = .Rows(0)("total_credit")

                    End If

                    ' A positive value is a surplus and a negative one a deficit, for example
                    ' credits 150000 and debits 120000 give 30000.
                    total_surplus = total_credit_ - total_debit_

                End If

            End With
        Catch ex As Exception
            ' Any error is shown to the user, and the function returns 0.
            MsgBox(ex.Message)
        End Try
        Return total_surplus
    End Function

    'Net Surplus
    Private Function Get_NetSurplus_LastYear(ByVal project_id As Integer) As Double
        Dim total_surplus As Double
        Dim year_, month_, days_ As Integer
        Dim date_to_ As Date

        Dim days As String

        Dim total_debit_, total_credit_ As Double
        Dim total_surplus_, total_deficit_ As Double

        Try
            total_surplus = 0

            year_ = 0
            month_ = 0

            ' The year is reduced before DaysInMonth, so a February 2024 selection gives 2023-2-28
            ' and not an invalid 29th.
            year_ = Year(DateTimePicker1.Value) - 1
            month_ = Month(DateTimePicker1.Value)

            days_ = Date.DaysInMonth(year_, month_)
            days = days_.ToString

            date_to_ = CDate(year_.ToString + "-" + month_.ToString + "-" + days)

            myData.Clear()

            myCommand.CommandText = "select sum(td.debit) as total_debit, sum(td.credit) as total_credit " _
                + "from trandet td " _
                + "left join tran t on td.idtran=t.idtran " _
                + "left join gl4 g on td.idgl4=g.idgl4 " _
                + "left join gl3 g3 on g.idgl3=g3.idgl3 " _
                + "left join gl2 g2 on g3.idgl2=g2.idgl2 " _
                + "left join gl1 g1 on g2.idgl1=g1.idgl1 " _
                + "left join doc_type dt on t.iddoc_type=dt.iddoc_type" _
                + " where(t.idproject = @project_id)" _
                + " and g.idproject = @project_id " _
                + " and t.posted=1 and t.cancelled=0 and (g1.idgl1=4 or g1.idgl1=5) " _
                + "and (t.doc_date <= @date_to and t.iddoc_type <> '5' and t.iddoc_type <> '6') "
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@project_id", project_id)
            myCommand.Parameters.AddWithValue("@date_to", Format(date_to_, "yyyy-MM-dd"))

            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)

            Net_Surplus = 0

            total_surplus_ = 0
            total_deficit_ = 0
            With myData
                If .Rows.Count > 0 Then

                    total_debit_ = 0
                    total_credit_ = 0

                    If Not IsDBNull(.Rows(0)("total_debit")) Then
                        total_debit_ = .Rows(0)("total_debit")
                        total_credit_ = .Rows(0)("total_credit")

                    End If

                    total_surplus = total_credit_ - total_debit_

                End If

            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return total_surplus
    End Function

End Class
