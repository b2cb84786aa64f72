' Shows an interest estimate for a single loan. Before the form is shown, a caller sets the last
' principal balance, the rate, the rate type and the last payment date through the write-only
' properties. The Shown handler then reads the server date, counts the days since the last payment
' and fills the display fields, prorating interest over a 30-day month. On load, two stored
' variables get a default of "0" if they are absent. The adapter, data set and binding source are
' shared by the save prompt and the delete handler, which both send pending row changes to the
' database through the adapter.
Imports MySql.Data.MySqlClient
Public Class frmInterestComputation
    Dim myAdapter As New MySqlDataAdapter
    Dim myDataSet As New DataSet
    Dim myBindingSource As New BindingSource
    Dim AddRight As Boolean = False
    Private Loan_ID As String
    Private principal_last_balance As Decimal
    Private interest_rate As Decimal
    Private interest_type As String
    Private last_payment_date As Date
    ''' <summary>
    ''' Each pass property takes Object and converts it implicitly into its typed field, so a value
    ''' that cannot convert throws at the moment it is assigned.
    ''' </summary>
    Public WriteOnly Property Loan_ID_pass() As Object
        Set(ByVal value As Object)
            Loan_ID = value
        End Set
    End Property
    Public WriteOnly Property principal_last_balance_pass() As Object
        Set(ByVal value As Object)
            principal_last_balance = value
        End Set
    End Property
    Public WriteOnly Property interest_rate_pass() As Object
        Set(ByVal value As Object)
            interest_rate = value
        End Set
    End Property
    Public WriteOnly Property interest_type_pass() As Object
        Set(ByVal value As Object)
            interest_type = value
        End Set
    End Property
    Public WriteOnly Property last_payment_date_pass() As Object
        Set(ByVal value As Object)
            last_payment_date = value
        End Set
    End Property
    Dim idloan As String
    Public ReadOnly Property Idloan_return()
        Get
            Return idloan
        End Get
    End Property
    Dim printing_font_size As String
    Public WriteOnly Property printing_font_size_pass() As Object
        Set(ByVal value As Object)
            printing_font_size = value
        End Set
    End Property


    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Validate and EndEdit first commit any edit still in progress into the data set, so
    ''' HasChanges counts it. Only a Yes answer writes the first table through the adapter. Errors
    ''' are sorted by message text: one mentioning "Column" is reported as an empty column, one
    ''' mentioning "Duplicate" as a duplicate entry, and any other is shown as it is.
    ''' </summary>
    Private Sub Prompt()
        Try
            Me.Validate()
            myBindingSource.EndEdit()
            If myDataSet.HasChanges Then
                Dim notif As MsgBoxResult = MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Me.Text)
                If notif = MsgBoxResult.Yes Then
                    myAdapter.Update(myDataSet.Tables(0))
                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End If
            End If
        Catch ex As Exception
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If
        End Try
    End Sub

    Private Sub frmImportAmortization_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim load_variable As String = Nothing
        load_variable = GetVariableValues("billing_middle_name")
        ' In VB, comparing a String with = Nothing is also true for an empty string, so either
        ' result stores the default "0".
        If load_variable = Nothing Then
            If Not SetVariableValues("billing_middle_name", "0") Then
                MsgBox("Saving variable save failed.")
            End If
        End If
        load_variable = Nothing
        load_variable = GetVariableValues("billing_last_name")
        If load_variable = Nothing Then
            If Not SetVariableValues("billing_last_name", "0") Then
                MsgBox("Saving variable save failed.")
            End If
        End If
    End Sub

    Private Sub frmImportAmortization_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

    End Sub

    Private Sub BasicForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        Select Case e.KeyCode
            Case Keys.Down
            Case Keys.Tab
        End Select

        If e.KeyCode = Keys.Divide Then
        End If

        If e.KeyCode = Keys.Down AndAlso e.Modifiers = Keys.Control Then
        End If

        If e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
        End If

        If e.KeyCode = Keys.N AndAlso e.Modifiers = Keys.Control Then
        End If
    End Sub

    Private Sub BasicForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub BasicForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Try
            ' DoEvents lets pending window messages, such as the form's first paint, run before
            ' the server date is fetched.
            Application.DoEvents()
            Dim ServerDate As Date = GetServerDate()

            Dim number_of_days As Integer = 0
            Dim computed_interest As Decimal = 0
            ' Days is the whole-day part of the TimeSpan, so partial days are dropped. The count
            ' is negative if the last payment date is later than the server date.
            number_of_days = ServerDate.Subtract(last_payment_date).Days
            DateTimePickerCurrentDate.Value = ServerDate
            DateTimePickerLastDate.Value = last_payment_date
            TextBoxNumberDays.Text = number_of_days
            TextBoxLoanLastBalance.Text = FormatNumber(principal_last_balance, 2, True, True)
            TextBoxInterestRate.Text = FormatNumber(interest_rate, 2, True, True)
            TextBoxInterestType.Text = interest_type
            ' The match is exact and case-sensitive. With "MONTH", the rate is taken as monthly: a
            ' balance of 10,000 over 45 days at 2 gives 10,000 × 1.5 × 0.02 = 300. Any other type
            ' is treated as annual and divided by 12, so a rate of 24 over the same period also
            ' gives 300.
            If interest_type = "MONTH" Then
                computed_interest = principal_last_balance * (number_of_days / 30) * (interest_rate / 100)
            Else
                computed_interest = principal_last_balance * (number_of_days / 30) * ((interest_rate / 12) / 100)
            End If
            TextBoxComputedInterest.Text = FormatNumber(computed_interest, 2, True, True)


        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub


    Private Sub ToolStripButtonDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' Non-admin users leave silently. The confirmation defaults to No, so pressing Enter
            ' does not delete.
            If Not gbAdminStatus Then Exit Sub
            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                ' RemoveCurrent marks the current row deleted, and Update then issues the delete.
                ' If Update fails, the row stays removed in the data set, and the message shows
                ' the error.
                myBindingSource.RemoveCurrent()
                myBindingSource.EndEdit()
                myAdapter.Update(myDataSet.Tables(0))
                MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub ToolStripLabelSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TextBoxNumber_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Digits, Backspace and character code 46 (a period) pass. Any other key is replaced with
        ' character 0, which discards the keystroke. Char.IsNumber also accepts non-ASCII numeric
        ' characters.
        If Char.IsNumber(e.KeyChar) = False And Not Asc(e.KeyChar) = Keys.Back And Not Asc(e.KeyChar) = 46 Then
            e.KeyChar = ChrW(0)
        End If
        If Asc(e.KeyChar) = 46 Then
        End If
    End Sub

    Private Sub DataGridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Select Case e.KeyCode
            Case Keys.Down
                ' This is true when the grid's current position is its last row.
                If myBindingSource.Count = myBindingSource.Position + 1 Then
                End If
        End Select
    End Sub
End Class
