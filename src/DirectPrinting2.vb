' Writes a small fixed-width text report to a file, then prints it line by line through a
' PrintDocument once the user confirms the print dialog. Button1 drives the sequence:
' ProcessReport writes the file and sets the printer font, the dialog is shown, and a StreamReader
' opened on the file is shared with the PrintPage handler. That handler reads from the reader page
' after page until it runs dry, and the reader is closed afterwards. The form also handles delete,
' search filtering and a save prompt on close against its binding source, data set and adapter.
Imports MySql.Data.MySqlClient

Public Class DirectPrinting2
    Private dlgPrint As New PrintDialog
    ''' <summary>
    ''' Its read position carries over between PrintPage calls, so each page resumes where the
    ''' previous one stopped.
    ''' </summary>
    Private streamToPrint As System.IO.StreamReader  'the report being printed
    Private ReportFile As String
    Private WithEvents pd As New System.Drawing.Printing.PrintDocument
    ''' <summary>
    ''' Reset in BeginPrint and incremented once per page.
    ''' </summary>
    Private m_PagesPrinted As Integer
    ''' <summary>
    ''' Set by ProcessReport, and PrintPage divides by its height, so ProcessReport must run before
    ''' printing.
    ''' </summary>
    Private printFont As Font
    Private _Spaces As Integer = 2
    Private myAdapter As New MySqlDataAdapter
    Private myDataSet As New DataSet
    Private myBindingSource As New BindingSource
    Private AddRight As Boolean = False

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Private Sub BasicForm_FormClosing(ByVal sender As Object, _
                              ByVal e As System.Windows.Forms.FormClosingEventArgs) _
                         Handles Me.FormClosing
        ' check for changes when we are closing
        CheckforChanges()
    End Sub

    Private Sub BasicForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' The keypad slash key moves focus to the search box.
        If e.KeyCode = Keys.Divide Then ToolStripTextBoxSearch.Focus()
        If e.KeyCode = Keys.Down AndAlso e.Modifiers = Keys.Control Then
        ElseIf e.KeyCode = Keys.S AndAlso e.Modifiers = Keys.Control Then
            ButtonSave.PerformClick() 'CTRL + S
        ElseIf e.KeyCode = Keys.N AndAlso e.Modifiers = Keys.Control Then
        End If
    End Sub

    Private Sub BasicForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddRight = GetAddRight(gsUserID, "TRANSACTION-PURCHASE JOURNAL")
    End Sub

    Private Sub BasicForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            Application.DoEvents()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ToolStripButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonDelete.Click
        Try
            ' Only admin users reach the prompt, and DefaultButton2 preselects No.
            If gbAdminStatus Then
                If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then
                    ' RemoveCurrent marks the row deleted, and Update then sends that deletion
                    ' through the adapter.
                    myBindingSource.RemoveCurrent()
                    myBindingSource.EndEdit()
                    myAdapter.Update(myDataSet.Tables(0))
                    MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ToolStripLabelSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripTextBoxSearch.TextChanged
        Dim searchString As String
        ' Doubling quotes keeps a value like O'Brien a valid filter literal, so "kg" becomes
        ' unit_description LIKE '%kg%' OR unit_abbrev LIKE '%kg%'.
        searchString = Trim(ToolStripTextBoxSearch.Text).Replace("'", "''")
        myBindingSource.Filter = "unit_description LIKE '%" & Trim(searchString) & "%' OR unit_abbrev LIKE '%" & Trim(searchString) & "%'"
    End Sub

    Private Sub CheckforChanges()
        Try
            ' Validate and EndEdit commit pending edits in bound controls so that HasChanges can
            ' see them.
            Me.Validate()
            myBindingSource.EndEdit()
            If myDataSet.HasChanges() Then
                If MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.Information Or MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    myAdapter.Update(myDataSet.Tables(0))
                    MsgBox("Save successful.", MsgBoxStyle.Information, Me.Text)
                End If
            End If
        Catch ex As Exception
            ' The first case whose pattern matches wins, so a message containing both "Column" and
            ' "Duplicate" shows the empty-column text.
            Select Case True
                Case ex.Message Like "*Column*"
                    MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Me.Text)
                Case ex.Message Like "*Duplicate*"
                    MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Me.Text)
                Case Else
                    MsgBox(ex.Message)
            End Select
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Each click moves the text box 10 pixels down. Button3 moves it 10 pixels right.
        TextBox2.Top += 10
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        TextBox2.Left += 10
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            ReportFile = ("C:\BACKUP_CITRUS\new.txt")
            dlgPrint.Document = pd  'The document you want to print
            ' The file is rewritten before the dialog appears, so a cancelled dialog still leaves
            ' it on disk.
            ProcessReport()
            If dlgPrint.ShowDialog() = DialogResult.OK Then 'Displays the dialog box if you will really print the document
                ' Print raises BeginPrint and then PrintPage repeatedly, all reading from this
                ' reader, which Finally then closes.
                streamToPrint = New System.IO.StreamReader(ReportFile)
                dlgPrint.Document.Print()  'Starts printing the document
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If streamToPrint IsNot Nothing Then
                streamToPrint.Close()
            End If
        End Try
    End Sub

    Private Sub pd_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles pd.BeginPrint
        m_PagesPrinted = 0
    End Sub

    Private Sub pd_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pd.PrintPage
        m_PagesPrinted = m_PagesPrinted + 1
        Dim LeftMargin As Single = 0
        Dim TopMargin As Single = 0
        Dim count As Integer = 0
        Dim line As String = Nothing
        Dim RightMargin As [Single]
        Dim TopMargin2 As [Single]
        Dim BottomMargin As [Single]
        Dim linesPerPage As Single = 0
        Dim yPosition As Single = 0

        RightMargin = e.MarginBounds.Top
        BottomMargin = e.PageBounds.Top
        TopMargin2 = (e.MarginBounds.Top + e.PageBounds.Top) / 2
        ' For example, a margin height of 900 with a font height of 15 gives 60 lines.
        linesPerPage = e.MarginBounds.Height / printFont.GetHeight(e.Graphics)

        Dim bwidth As Integer = 600
        Dim sCompany As String = gsCompanyName
        Dim sReportName As String = UCase(Me.Text)
        Dim sCurrentDate As String = GetServerDate()
        Dim sServerDate As String = GetServerDate()
        Dim CurrentX As [Single] = 30
        Dim j As Single = 0

        ' A fractional limit rounds up in effect: with 60.5, count runs 0 through 60, giving 61
        ' lines.
        While count < linesPerPage

            line = streamToPrint.ReadLine()
            If line Is Nothing Then
                Exit While
            End If

            ' Rows start at the page origin rather than the margin bounds, each one font height
            ' below the last.
            yPosition = (TopMargin + (count * printFont.GetHeight(e.Graphics)))

            e.Graphics.DrawString(line, printFont, System.Drawing.Brushes.Black, LeftMargin, yPosition, New StringFormat())
            count += 1
        End While


        ' A non-null last line means the page filled before the file ended. When the file ends
        ' exactly at a page boundary, one more page is requested, and it draws nothing.
        If Not (line Is Nothing) Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If
    End Sub

    ''' <summary>
    ''' Returns True once both lines are written. A write exception is swallowed and yields False.
    ''' </summary>
    Private Function ProcessReport() As Boolean
        Dim result As Boolean = False

        printFont = New Font("epson 1", 9, System.Drawing.FontStyle.Regular)
        Dim fs As IO.StreamWriter
        ' False overwrites any existing file. Because this call is outside the Try, a failure to
        ' open propagates to Button1's handler.
        fs = My.Computer.FileSystem.OpenTextFileWriter(ReportFile, False, System.Text.Encoding.ASCII)
        Try
            Me.Cursor = Cursors.WaitCursor


            ' Fixed columns: the code plus spaces, then the name padded to 20 characters ("Doe,
            ' Jane" gets 11 spaces), then the amount.
            fs.WriteLine("00-001   " & "Doe, Jane".PadRight(20) & "    3,125.00")
            fs.WriteLine("00-002   " & "Roe, Richard".PadRight(20) & "   2,125.00")

            result = True
        Catch ex As Exception
        Finally
            ' Closing flushes the writer before Button1 opens the same file for reading.
            fs.Close()
            Me.Cursor = Cursors.Default
        End Try
        Return result
    End Function
End Class
