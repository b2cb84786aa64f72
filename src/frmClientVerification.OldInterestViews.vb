' Recomputes the principal, interest and service figures shown for the selected loan on the client
' verification form, from the ledger entries held in the first table of myDataSetLoansDetails2.
' Both routines zero the category cells of DataGridViewLoansDetails. Unless the first entry's
' doc_type is FL, they seed its first row with the loan amount, the amortized interest total and a
' service charge. They then add each entry's debit minus credit to the matching grid row and
' category and show the three balances in text boxes. ViewInterest_2015_APR_29 also derives a
' payment per row and a running credit and balance column, while ViewInterest_orig accumulates
' entry credits into the payment column. Both read the current row of DataGridViewLoans, so a loan
' should be selected and the details grid filled and bound through myBindingSourceLoansDetails
' before either runs.
Imports System.Data.Odbc
Imports System.Data.SqlClient

Partial Public Class frmClientVerification
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns without changes when either dataset has no tables; any exception is shown in a
    ''' message box titled with the form's caption instead of being raised to the caller.
    ''' </summary>
    Private Sub ViewInterest_2015_APR_29()
        Try
            If myDataSetLoans.Tables.Count <= 0 Then
                Exit Sub
            End If
            If myDataSetLoansDetails2.Tables.Count <= 0 Then
                Exit Sub
            End If
            Dim addon As Boolean = False
            Dim service_add_on As Boolean = False
            ' The two add-on flags decide later whether interest and service count toward each
            ' row's credit; with no loans in the grid both stay False.
            If DataGridViewLoans.RowCount > 0 Then
                addon = DataGridViewLoans.CurrentRow.Cells("addon").Value
                service_add_on = DataGridViewLoans.CurrentRow.Cells("service_add_on").Value
            End If
            Dim dt1 As DataTable
            dt1 = myDataSetLoansDetails2.Tables(0)

            If dt1.Rows.Count > 0 Then

                Dim principal_bal As Double
                Dim interest_bal As Double
                Dim service_bal As Double
                principal_bal = 0
                interest_bal = 0
                service_bal = 0
                ' Only the first entry's doc_type decides the mode: an FL loan gets no seeded
                ' first row, and matching entries found at grid row 0 are booked like any other.
                Dim isUpfront As Boolean = False
                Dim doc_type_tmp As String = ""
                doc_type_tmp = myDataSetLoansDetails2.Tables(0).Rows(0).Item("doc_type")
                If doc_type_tmp = "FL" Then
                    isUpfront = True
                End If

                ' Clearing these columns first lets the loop below use += without carrying totals
                ' over from an earlier call.
                For Each r As DataGridViewRow In DataGridViewLoansDetails.Rows
                    r.Cells("principal").Value = 0
                    r.Cells("interest").Value = 0
                    r.Cells("service").Value = 0
                    r.Cells("payment").Value = 0
                Next

                Dim gl_info As New GL_INFO
                Dim package1 As String = ""
                Dim interest_code As String = ""
                Dim service_code As String = ""
                Dim diminishing As Boolean = False
                Dim idloan As Int32

                ' The loan's idgl4 is the principal account, and the interest and service accounts
                ' come from its GL_INFO, using the diminishing variants when the loan is flagged
                ' diminishing. With no loans in the grid all three codes stay empty.
                If DataGridViewLoans.Rows.Count > 0 Then
                    idloan = DataGridViewLoans.CurrentRow.Cells("idloan").Value
                    diminishing = DataGridViewLoans.CurrentRow.Cells("diminishing").Value
                    package1 = DataGridViewLoans.CurrentRow.Cells("idgl4").Value
                    gl_info = GetGLCodeName(package1)
                    If diminishing Then
                        interest_code = gl_info.interest_code_dim
                        service_code = gl_info.service_code_dim
                    Else
                        interest_code = gl_info.interest_code
                        service_code = gl_info.service_code
                    End If

                End If
                Dim interest_value As Double = 0
                If isUpfront = False Then
                    ' Interest is seeded only when the amortization total is positive; otherwise
                    ' interest_bal starts at zero and the first row's interest cell stays 0.
                    interest_value = Get_TotalInterest_FromAmort(idloan)
                    If interest_value > 0 Then
                        interest_bal = interest_value
                        DataGridViewLoansDetails.Rows(0).Cells("interest").Value = interest_bal
                    End If
                End If

                If isUpfront = False Then
                    If Not IsDBNull(DataGridViewLoans.CurrentRow.Cells("service_rate").Value) Then
                        principal_bal = DataGridViewLoans.CurrentRow.Cells("loan_amount").Value
                        Dim semi_monthly_rate As Double = 0
                        ' The rate is rounded to four decimals before use, then the charge to
                        ' cents: a service_rate of 1.5 gives 0.015, and a loan_amount of 20,000
                        ' then gives a service_bal of 300.00. With a null rate the service cell is
                        ' still written, as 0.
                        semi_monthly_rate = Math.Round(DataGridViewLoans.CurrentRow.Cells("service_rate").Value / 100, 4)
                        service_bal = Math.Round(principal_bal * semi_monthly_rate, 2)
                    End If
                    DataGridViewLoansDetails.Rows(0).Cells("service").Value = service_bal
                End If
                If isUpfront = False Then
                    ' The principal seed comes after the service step, so principal_bal starts as
                    ' the loan amount whether or not the rate was null.
                    principal_bal = DataGridViewLoans.CurrentRow.Cells("loan_amount").Value
                    DataGridViewLoansDetails.Rows(0).Cells("principal").Value = principal_bal
                End If

                Dim i As Integer
                For i = 0 To dt1.Rows.Count - 1
                    Dim gl4_code As String = Nothing
                    Dim debit As Double
                    Dim credit As Double
                    Dim idgl4 As String = Nothing
                    Dim idtran As String = Nothing
                    debit = 0
                    credit = 0
                    ' An entry with both debit and credit null leaves idtran as Nothing, which VB
                    ' string comparison treats as equal to vbNullString, so that entry is skipped.
                    If Not IsDBNull(dt1.Rows(i).Item("debit")) Or Not IsDBNull(dt1.Rows(i).Item("credit")) Then
                        debit = dt1.Rows(i).Item("debit")
                        credit = dt1.Rows(i).Item("credit")
                        idtran = dt1.Rows(i).Item("idtran")
                        idgl4 = dt1.Rows(i).Item("idgl4")
                        gl4_code = dt1.Rows(i).Item("gl4_code")
                    End If
                    If idtran <> vbNullString Then
                        Dim x As Integer
                        ' Find returns a position in the binding source that is used directly as a
                        ' grid row index, so the grid must list the binding source's rows in the
                        ' same order. It returns -1 when no row has that idtran.
                        x = myBindingSourceLoansDetails.Find("idtran", idtran)
                        ' For a non-FL loan, entries that land on row 0 are ignored, because that
                        ' row already holds the seeded loan amount, interest and service.
                        If isUpfront = True OrElse x <> 0 Then
                            If x >= 0 Then
                                ' Select Case takes the first equal code, so if the interest or
                                ' service code equals the package code the entry counts as
                                ' principal; an entry on any other account changes nothing.
                                Select Case idgl4
                                    Case package1
                                        ' A payment posted as a credit of 500 with debit 0 lowers
                                        ' both the row's principal and principal_bal by 500.
                                        DataGridViewLoansDetails.Rows(x).Cells("principal").Value += debit - credit
                                        principal_bal += debit - credit
                                    Case interest_code
                                        DataGridViewLoansDetails.Rows(x).Cells("interest").Value += debit - credit
                                        interest_bal += debit - credit
                                    Case service_code
                                        DataGridViewLoansDetails.Rows(x).Cells("service").Value += debit - credit
                                        service_bal += debit - credit

                                End Select

                            End If
                        End If

                    End If


                Next

                ' FormatNumber's arguments give two decimals, a leading zero and parentheses
                ' around negative balances.
                TextBoxPrincipalBalance.Text = FormatNumber(principal_bal, 2, True, True)
                TextBoxInterestBalance.Text = FormatNumber(interest_bal, 2, True, True)
                TextBoxServiceBalance.Text = FormatNumber(service_bal, 2, True, True)
                Dim total_payment As Double = 0
                ' A row whose categories net to a negative amount gets that amount as a positive
                ' payment: principal -1,000, interest -50 and service -10 sum to -1,060, giving
                ' 1,060.00. A row netting zero or more keeps the 0 set at the start.
                For Each r As DataGridViewRow In DataGridViewLoansDetails.Rows
                    total_payment = r.Cells("principal").Value + r.Cells("interest").Value + r.Cells("service").Value
                    total_payment = Math.Round(total_payment * -1, 2)
                    If total_payment > 0 Then
                        r.Cells("payment").Value = total_payment
                    End If

                Next
                ' The running balance starts from the first row's balance cell and is rebuilt for
                ' every later row; row 0 is only read.
                With DataGridViewLoansDetails
                    Dim balance As Double = 0
                    Dim debit As Double = 0
                    Dim credit As Double = 0
                    balance = .Rows(0).Cells("balance").Value
                    For i = 1 To .Rows.Count - 1
                        If Not IsDBNull(.Rows(i).Cells("debit").Value) Then
                            debit = .Rows(i).Cells("debit").Value
                        End If
                        If Not IsDBNull(.Rows(i).Cells("principal").Value) Then
                            credit = .Rows(i).Cells("principal").Value
                        End If
                        ' Principal always counts toward a row's credit; interest and service
                        ' count only when the loan carries the matching add-on flag.
                        If addon = True Then
                            If Not IsDBNull(.Rows(i).Cells("interest").Value) Then
                                credit += .Rows(i).Cells("interest").Value
                            End If
                        End If
                        If service_add_on = True Then
                            If Not IsDBNull(.Rows(i).Cells("service").Value) Then
                                credit += .Rows(i).Cells("service").Value
                            End If
                        End If
                        ' Negating turns the negative booked amounts into a positive credit:
                        ' balance 10,000, debit 0, principal -500 and interest -100 with addon set
                        ' give a credit of 600 and a balance of 9,400; without addon the credit is
                        ' 500 and the balance 9,500.
                        credit = credit * -1
                        .Rows(i).Cells("credit").Value = credit
                        balance += debit - credit
                        DataGridViewLoansDetails.Rows(i).Cells("balance").Value = balance
                    Next

                End With
            End If
            dt1 = Nothing
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        End Try

    End Sub
    ''' <summary>
    ''' Uses the same guards, seeding, row-0 rule and category matching as ViewInterest_2015_APR_29,
    ''' but builds the payment column from the entries' own credits instead of from each row's net
    ''' amounts.
    ''' </summary>
    Private Sub ViewInterest_orig()
        Try
            If myDataSetLoans.Tables.Count <= 0 Then
                Exit Sub
            End If
            If myDataSetLoansDetails2.Tables.Count <= 0 Then
                Exit Sub
            End If

            Dim dt As DataTable
            dt = myDataSetLoansDetails2.Tables(0)

            If dt.Rows.Count > 0 Then

                Dim principal_bal As Double
                Dim interest_bal As Double
                Dim service_bal As Double
                ' These carry the current entry's credit in its category into the payment total
                ' for its grid row.
                Dim principal_payment As Double
                Dim interest_payment As Double
                Dim service_payment As Double
                principal_bal = 0
                interest_bal = 0
                service_bal = 0
                principal_payment = 0
                interest_payment = 0
                service_payment = 0
                Dim isUpfront As Boolean = False
                Dim doc_type_tmp As String = ""
                doc_type_tmp = myDataSetLoansDetails2.Tables(0).Rows(0).Item("doc_type")
                If doc_type_tmp = "FL" Then
                    isUpfront = True
                End If

                For Each r As DataGridViewRow In DataGridViewLoansDetails.Rows
                    r.Cells("principal").Value = 0
                    r.Cells("interest").Value = 0
                    r.Cells("service").Value = 0
                    r.Cells("payment").Value = 0
                Next

                Dim gl_info As New GL_INFO
                Dim package1 As String = ""
                Dim interest_code As String = ""
                Dim service_code As String = ""
                Dim diminishing As Boolean = False
                Dim idloan As Int32

                If DataGridViewLoans.Rows.Count > 0 Then
                    idloan = DataGridViewLoans.CurrentRow.Cells("idloan").Value
                    diminishing = DataGridViewLoans.CurrentRow.Cells("diminishing").Value
                    package1 = DataGridViewLoans.CurrentRow.Cells("idgl4").Value
                    gl_info = GetGLCodeName(package1)
                    If diminishing Then
                        interest_code = gl_info.interest_code_dim
                        service_code = gl_info.service_code_dim
                    Else
                        interest_code = gl_info.interest_code
                        service_code = gl_info.service_code
                    End If

                End If
                Dim interest_value As Double = 0
                If isUpfront = False Then
                    interest_value = Get_TotalInterest_FromAmort(idloan)
                    If interest_value > 0 Then
                        interest_bal = interest_value
                        DataGridViewLoansDetails.Rows(0).Cells("interest").Value = interest_bal
                    End If
                End If

                If isUpfront = False Then
                    If Not IsDBNull(DataGridViewLoans.CurrentRow.Cells("service_rate").Value) Then
                        principal_bal = DataGridViewLoans.CurrentRow.Cells("loan_amount").Value
                        Dim semi_monthly_rate As Double = 0
                        semi_monthly_rate = Math.Round(DataGridViewLoans.CurrentRow.Cells("service_rate").Value / 100, 4)
                        service_bal = Math.Round(principal_bal * semi_monthly_rate, 2)
                    End If
                    DataGridViewLoansDetails.Rows(0).Cells("service").Value = service_bal
                End If
                If isUpfront = False Then
                    principal_bal = DataGridViewLoans.CurrentRow.Cells("loan_amount").Value
                    DataGridViewLoansDetails.Rows(0).Cells("principal").Value = principal_bal
                End If

                Dim i As Integer
                For i = 0 To dt.Rows.Count - 1
                    Dim gl4_code As String = Nothing
                    Dim debit As Double
                    Dim credit As Double
                    Dim idgl4 As String = Nothing
                    Dim idtran As String = Nothing
                    debit = 0
                    credit = 0
                    If Not IsDBNull(dt.Rows(i).Item("debit")) Or Not IsDBNull(dt.Rows(i).Item("credit")) Then
                        debit = dt.Rows(i).Item("debit")
                        credit = dt.Rows(i).Item("credit")
                        idtran = dt.Rows(i).Item("idtran")
                        idgl4 = dt.Rows(i).Item("idgl4")
                        gl4_code = dt.Rows(i).Item("gl4_code")
                    End If
                    If idtran <> vbNullString Then
                        Dim x As Integer
                        x = myBindingSourceLoansDetails.Find("idtran", idtran)
                        ' Because row 0 entries are skipped for a non-FL loan, the seeded first
                        ' row never gets a payment here.
                        If isUpfront = True OrElse x <> 0 Then
                            If x >= 0 Then


                                principal_payment = 0
                                interest_payment = 0
                                service_payment = 0
                                ' A credit of 300 with debit 0 on the interest account lowers the
                                ' row's interest by 300 and adds 300.00 to its payment, while an
                                ' entry on an unmatched account adds 0.
                                Select Case idgl4
                                    Case package1
                                        DataGridViewLoansDetails.Rows(x).Cells("principal").Value += debit - credit
                                        principal_bal += debit - credit
                                        ' The three payment values are reset for each entry.
                                        ' Each sum below uses only this entry's credit in its
                                        ' category.
                                        principal_payment = credit
                                    Case interest_code
                                        DataGridViewLoansDetails.Rows(x).Cells("interest").Value += debit - credit
                                        interest_bal += debit - credit
                                        interest_payment = credit
                                    Case service_code
                                        DataGridViewLoansDetails.Rows(x).Cells("service").Value += debit - credit
                                        service_bal += debit - credit
                                        service_payment = credit
                                End Select
                                ' The payment is added to every time an entry is booked to row
                                ' x. Unlike the newer routine, this one computes no credit or
                                ' running balance.
                                DataGridViewLoansDetails.Rows(x).Cells("payment").Value += Math.Round(principal_payment + interest_payment + service_payment, 2)
                            End If


                        End If
                    End If

                Next

                TextBoxPrincipalBalance.Text = FormatNumber(principal_bal, 2, True, True)
                TextBoxInterestBalance.Text = FormatNumber(interest_bal, 2, True, True)
                TextBoxServiceBalance.Text = FormatNumber(service_bal, 2, True, True)
            End If
            dt = Nothing
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Text)
        End Try

    End Sub

End Class
