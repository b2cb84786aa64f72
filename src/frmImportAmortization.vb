''' <summary>
''' Imports an amortization schedule from a tab-separated text file into the first table of a
''' DataSet handed in by the calling form, then exposes the loan total and first-payment amounts
''' through read-only properties. The caller must set myDataSetAmortization_pass before the import
''' button is used, and that table needs date_payment, principal, interest, service, amount and
''' balance columns. The column index of each field comes from the NumericUpDown controls. Their
''' values are restored from My.Settings on load and written back on close. On failure the table's
''' six columns are restored from a copy and the form stays open; otherwise the form closes with
''' DialogResult OK.
''' </summary>
Public Class frmImportAmortization
    Inherits System.Windows.Forms.Form

    'private variables
    Private myAdapter As MySql.Data.MySqlClient.MySqlDataAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
    Private myDataSet As DataSet = New DataSet
    Private myBindingSource As BindingSource = New BindingSource
    Private AddRight As Boolean = False

    ''' <summary>
    ''' Captured during the import: the total from the balance field of the file's first line, and
    ''' the other four from its second line. They stay at the Decimal default of 0 if the import
    ''' never reaches those lines.
    ''' </summary>
    Private total_loan_amount As Decimal
    Private amort_amount As Decimal    
    Private amort_principal As Decimal
    Private amort_interest As Decimal
    Private amort_service As Decimal
    'Public properties to return the imported amounts to the calling form
    Public ReadOnly Property total_loan_amount_return() As Object
        Get
            ' Each property returns its Decimal boxed as Object, so the caller must convert it
            ' back, for example with CDec.
            Return total_loan_amount
        End Get
    End Property
    Public ReadOnly Property amort_amount_return() As Object
        Get
            Return amort_amount
        End Get
    End Property
    Public ReadOnly Property amort_principal_return() As Object
        Get
            Return amort_principal
        End Get
    End Property
    Public ReadOnly Property amort_interest_return() As Object
        Get
            Return amort_interest
        End Get
    End Property
    Public ReadOnly Property amort_service_return() As Object
        Get
            Return amort_service
        End Get
    End Property

    'Receive dataset from call form
    Private myDataSetAmortization As DataSet = New DataSet
    Private myBindingSourceAmortization As BindingSource = New BindingSource
    'Receive the passed dataset from the calling form
    Public WriteOnly Property myDataSetAmortization_pass() As Object
        Set(ByVal value As Object)
            ' The value is cast straight to DataSet, so passing anything else throws
            ' InvalidCastException here. The table is edited in place, so the caller sees every
            ' change the import makes.
            myDataSetAmortization = CType(value, DataSet)
        End Set
    End Property

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        Me.Close()
    End Sub
  
    'save action
    Private Sub Prompt()
        ' Validate and EndEdit commit pending grid edits to the DataSet first, so HasChanges
        ' reflects them before the user is asked whether to save.
        Try

            'Need to end the current edit because we're going to display a message box.
            Me.Validate()

            myBindingSource.EndEdit()

            'Check if there are changes. If yes, ask user to save.
            If Me.myDataSet.HasChanges() Then
                Dim x As MsgBoxResult = MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, Me.Text)

                If x = MsgBoxResult.Yes Then
                    Me.myAdapter.Update(Me.myDataSet.Tables(0))

                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End If
            End If
        Catch ex As Exception
            ' Errors are sorted by matching text in the exception message with Like wildcards, so
            ' any message containing "Column" shows the empty-column warning.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
            Else
                MsgBox(ex.Message)
            End If
        End Try
    End Sub
    'import the amortization schedule from a text file
    Private Sub ButtonImportAmortization_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonImportAmortization.Click

        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        Dim total_lines As Double = 0
        Dim r As IO.StreamReader = Nothing
        Dim backup_amort As DataTable = Nothing
        Dim import_failed As Boolean = False
        
        Try
            With Me.OpenFileDialog1
                .Title = "Get Text File"
                .InitialDirectory = My.Settings.CSVPath
                .FileName = ""
                .Filter = "txt files (*.txt)|*.txt"
                .Multiselect = False
                ' A cancelled dialog skips the import, but the Finally block still closes the form
                ' because import_failed stays False.
                If .ShowDialog = Windows.Forms.DialogResult.OK Then

                    Me.Cursor = Cursors.WaitCursor
                    Me.TableLayoutPanel1.Enabled = False
                    Application.DoEvents()

                    'place all amrt to zero 
                    ' Row 0 is the caller's opening line (grant date, loan balance); the file's first
                    ' line replaces it.
                    backup_amort = myDataSetAmortization.Tables(0).Copy()
                    ' Rows from index 1 onward are cleared, so rows beyond the file's line count
                    ' end up as zeros rather than keeping old values. The copy taken just above
                    ' keeps the pre-import values for the rollback.
                    With myDataSetAmortization.Tables(0)
                        For i As Integer = 1 To .Rows.Count - 1
                            .Rows(i)("principal") = 0
                            .Rows(i)("interest") = 0
                            .Rows(i)("service") = 0
                            .Rows(i)("amount") = 0
                            .Rows(i)("balance") = 0
                        Next

                    End With

                    cmd.Connection = myConn
                    cmd.CommandTimeout = 600

                    'get total lines
                    Dim stream_lines As IO.StreamReader = IO.File.OpenText(.FileName)
                    Dim This_File As String
                    This_File = stream_lines.ReadToEnd
                    Dim Lines() = This_File.Split(New String() {Environment.NewLine}, StringSplitOptions.RemoveEmptyEntries)
                    total_lines = Lines.Length
                    stream_lines.Close()


                    ' The file is reopened to read line by line. Each line is mapped to the table
                    ' row at the same position, starting at row 0.
                    r = IO.File.OpenText(.FileName)

                    Dim AllTextInFile As String
                    Dim cnt As Integer = 0
                    Dim total_rows_amort As Integer = myDataSetAmortization.Tables(0).Rows.Count
                    Do While r.Peek() <> -1
                        AllTextInFile = r.ReadLine()
                        Dim arrColumns() As String = Split(AllTextInFile, vbTab)

                        'create columns variable
                        Dim principal, interest, servicefee, amrt, balance, date_payment As String

                        ' Each field is picked by the zero-based index set in its NumericUpDown.
                        ' An index past the number of tab-separated fields on a line throws
                        ' IndexOutOfRangeException, which sends control to the rollback.
                        date_payment = arrColumns(CType(Me.NumericUpDownDatePayment.Value, Integer))
                        principal = arrColumns(CType(Me.NumericUpDownPrincipal.Value, Integer))
                        interest = arrColumns(CType(Me.NumericUpDownInterest.Value, Integer))
                        servicefee = arrColumns(CType(Me.NumericUpDownServiceFee.Value, Integer))
                        amrt = arrColumns(CType(Me.NumericUpDownAmortization.Value, Integer))
                        balance = arrColumns(CType(Me.NumericUpDownBalance.Value, Integer))

                        With myDataSetAmortization.Tables(0)
                            ' CDec throws on non-numeric text, such as a header line, which also
                            ' triggers the rollback. amort_service is taken from the file even
                            ' when the service-fee checkbox is off.
                            If cnt = 0 Then total_loan_amount = CDec(balance)
                            If cnt = 1 Then
                                amort_amount = CDec(amrt)
                                amort_principal = CDec(principal)
                                amort_interest = CDec(interest)
                                amort_service = CDec(servicefee)
                            End If
                            If Me.CheckBoxIncludeDate.Checked Then .Rows(cnt)("date_payment") = date_payment
                            ' With the checkbox off, the service column is set to 0 on every
                            ' imported row.
                            If Me.CheckBoxIncludeServiceFee.Checked Then
                                .Rows(cnt)("service") = servicefee
                            Else
                                .Rows(cnt)("service") = 0
                            End If
                            .Rows(cnt)("amount") = amrt               
                            .Rows(cnt)("interest") = interest
                            .Rows(cnt)("principal") = principal
                            .Rows(cnt)("balance") = balance
                            cnt = cnt + 1
                            ' Stops once every existing row is filled, so the table never grows.
                            ' For example, with 4 rows and a 6-line file, rows 0 to 3 are written
                            ' and the last two lines are never read.
                            If total_rows_amort <= cnt Then Exit Do
                        End With


                    Loop
                    r.Close()

                    ' This is reached only after the loop finishes without error. The Finally
                    ' block closes the form after a success or a cancelled file dialog; after an
                    ' exception the imported columns are restored and the form stays open.
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                End If
            End With
        Catch exp As Exception
            import_failed = True
            ' The copy is Nothing if the failure happened before it was taken, and then nothing is
            ' restored. Otherwise rows are matched by index, and the six imported columns are
            ' copied back from the copy.
            If backup_amort IsNot Nothing Then
                For i As Integer = 0 To backup_amort.Rows.Count - 1
                    For Each col As String In New String() {"date_payment", "principal", "interest", "service", "amount", "balance"}
                        myDataSetAmortization.Tables(0).Rows(i)(col) = backup_amort.Rows(i)(col)
                    Next
                Next
            End If
            MsgBox(exp.Message)
        Finally
            If r IsNot Nothing Then r.Close()
            Me.Cursor = Cursors.Default
            cmd.Dispose()
            Me.TableLayoutPanel1.Enabled = True
            ' The form closes both after a successful import and after a cancelled dialog. After
            ' an error it stays open so the user can change the column indexes and try again.
            If Not import_failed Then Me.Close()
        End Try

       
    End Sub

    ''' <summary>
    ''' Saves the six column indexes on every close, so the next import starts with the same
    ''' mapping.
    ''' </summary>
    Private Sub frmImportAmortization_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        With My.Settings
            .Amort_Amortization = CType(Me.NumericUpDownAmortization.Value, Integer)
            .Amort_Balance = CType(Me.NumericUpDownBalance.Value, Integer)
            .Amort_Date_Payment = CType(Me.NumericUpDownDatePayment.Value, Integer)
            .Amort_Interest = CType(Me.NumericUpDownInterest.Value, Integer)
            .Amort_Principal = CType(Me.NumericUpDownPrincipal.Value, Integer)
            .Amort_Service_fee = CType(Me.NumericUpDownServiceFee.Value, Integer)
            .Save()
        End With
    End Sub

    ''' <summary>
    ''' Assigning a saved value outside a control's Minimum to Maximum range throws
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub frmImportAmortization_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With My.Settings
            Me.NumericUpDownAmortization.Value = .Amort_Amortization
            Me.NumericUpDownBalance.Value = .Amort_Balance
            Me.NumericUpDownDatePayment.Value = .Amort_Date_Payment
            Me.NumericUpDownInterest.Value = .Amort_Interest
            Me.NumericUpDownPrincipal.Value = .Amort_Principal
            Me.NumericUpDownServiceFee.Value = .Amort_Service_fee
        End With

    End Sub
End Class
