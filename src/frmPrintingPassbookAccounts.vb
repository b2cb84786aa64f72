' Shows and prints one account's passbook lines from posted, uncancelled transactions. ShowReport
' ties the steps together: it reads the stored "ACCOUNT PASSBOOK" printing parameters, picks one
' of three embedded report layouts, and applies paper and margins through ReportEditor. It then
' loads the rows with FillData, lays them out with ProcessData2 and binds the result to a freshly
' built ReportViewer. The layout depends on state set beforehand through the write-only
' properties, above all idaccount_register, line_number and idtrandet. Printing runs either
' through the viewer's own dialog or through print, which renders EMF page files via Export and
' CreateStream, draws one per PrintPage event and deletes them in RemoveStreams; Export and
' SetPrintParameters read the page size ShowReport stored, so ShowReport must run first.
Imports Microsoft.Reporting.WinForms
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Text
Imports MySql.Data.MySqlClient
Imports System.Reflection
Imports System.Resources

Public Class frmPrintingPassbookAccounts
    Dim client_code As String
    Dim account_name As String
    ''' <summary>
    ''' Account register whose transactions FillData selects; an unknown value yields no rows, and
    ''' ProcessData2 then adds nothing at all.
    ''' </summary>
    Dim idaccount_register As String
    ''' <summary>
    ''' Passbook line where printing resumes, kept as text and converted numerically wherever it is
    ''' compared or assigned; a value of 1 or less means no lines are skipped.
    ''' </summary>
    Dim line_number As String
    ''' <summary>
    ''' Transaction detail id of the first row to print; rows before it in query order count toward
    ''' the balance but are not written, and if no row matches, nothing past the padding rows is
    ''' printed.
    ''' </summary>
    Dim idtrandet As String
    ''' <summary>
    ''' ShowReport overwrites this and the next three fields from the stored printing parameters
    ''' before laying out rows, so values set through their properties are replaced; page_1_line
    ''' plus page_2_line caps the last line number printed.
    ''' </summary>
    Dim page_1_line As String
    Dim page_2_line As String
    ''' <summary>
    ''' Number of blank rows inserted once, where printing crosses from the first page's lines to
    ''' the second page's lines.
    ''' </summary>
    Dim center_fold As String
    Dim starting_line As String
    Dim printing_font_size As String
    Dim printing_font_style As String
    ''' <summary>
    ''' Set False at the start of each layout pass and True once the fold rows are in, so the fold
    ''' appears at most once per pass.
    ''' </summary>
    Dim center_fold_done As Boolean = True

    ''' <summary>
    ''' Each _pass property only stores its value in the matching field, converting the Object to
    ''' String; nothing reacts until ShowReport runs.
    ''' </summary>
    Public WriteOnly Property client_code_pass() As Object
        Set(ByVal value As Object)
            client_code = value
        End Set
    End Property

    Public WriteOnly Property account_name_pass() As Object
        Set(ByVal value As Object)
            account_name = value
        End Set
    End Property

    Public WriteOnly Property idaccount_register_pass() As Object
        Set(ByVal value As Object)
            idaccount_register = value
        End Set
    End Property

    Public WriteOnly Property line_number_pass() As Object
        Set(ByVal value As Object)
            line_number = value
        End Set
    End Property

    Public WriteOnly Property idtrandet_pass() As Object
        Set(ByVal value As Object)
            idtrandet = value
        End Set
    End Property

    Public WriteOnly Property page_1_line_pass() As Object
        Set(ByVal value As Object)
            page_1_line = value
        End Set
    End Property

    Public WriteOnly Property page_2_line_pass() As Object
        Set(ByVal value As Object)
            page_2_line = value
        End Set
    End Property

    Public WriteOnly Property center_fold_pass() As Object
        Set(ByVal value As Object)
            center_fold = value
        End Set
    End Property

    Public WriteOnly Property starting_line_pass() As Object
        Set(ByVal value As Object)
            starting_line = value
        End Set
    End Property

    Public WriteOnly Property printing_font_size_pass() As Object
        Set(ByVal value As Object)
            printing_font_size = value
        End Set
    End Property

    Public WriteOnly Property printing_font_style_pass() As Object
        Set(ByVal value As Object)
            printing_font_style = value
        End Set
    End Property

    Dim myAdapter As New MySqlDataAdapter
    ''' <summary>
    ''' Raw query results land here, while the typed dataset below holds the laid-out rows the
    ''' report is bound to.
    ''' </summary>
    Dim dsTrandet As New DataSet
    Dim myDataSetProcessed As New dsPassbookAccounts2

    Dim DocType_ID As String = ""
    Dim doc_date As String = ""

    Dim objReportEditor As New ReportEditor
    Private ReportContent As ReportViewer

    ''' <summary>
    ''' Default layout name; ShowReport replaces it from the stored design setting before loading
    ''' the report.
    ''' </summary>
    Private strReportName As String = "PririBex.ReportPrintingPassbookAccounts2.rdlc"

    ''' <summary>
    ''' Public so a caller can preset it; RefreshReportButton_Click sets it from PaperComboBox, and
    ''' ShowReport and SetPrintParameters read it.
    ''' </summary>
    Public nPaperType As ReportEditor.PAPER_TYPE = ReportEditor.PAPER_TYPE._Letter
    Dim objDataSource As New ReportDataSource
    ''' <summary>
    ''' Letter size in centimetres (8.5 by 11 inches times 2.54); ShowReport replaces both with the
    ''' size ReportEditor computes, which Export and SetPrintParameters then use.
    ''' </summary>
    Private nPageWidth As Single = 21.59
    Private nPageHeight As Single = 27.94
    ''' <summary>
    ''' One stream per rendered page, filled by CreateStream during Export and read in order by
    ''' PDPrintDocument_PrintPage.
    ''' </summary>
    Dim m_streams As IList(Of Stream)
    ''' <summary>
    ''' Index of the next page to print; RemoveStreams resets it to 0, which a second print run
    ''' relies on.
    ''' </summary>
    Dim m_currentPageIndex As Integer
    Dim printing_para As PRINTING_PARAMETERS = New PRINTING_PARAMETERS

    Private Sub frmPrintingPassbookAccounts_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Activated
        ' Gives the refresh button focus each time the form is activated, so pressing Enter
        ' redraws the report.
        RefreshReportButton.Focus()
    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Index 0 maps to Letter in RefreshReportButton_Click, matching the nPaperType default.
        PaperComboBox.SelectedIndex = 0
    End Sub

    Public Sub ShowReport()
        ' Lets pending window messages run before the viewer is rebuilt.
        Application.DoEvents()

        ' The old viewer is removed and disposed instead of reused, so the data source added
        ' further down never accumulates across refreshes.
        If ReportContent IsNot Nothing Then
            Me.Controls.Remove(Me.ReportContent)
            Me.ReportContent.Dispose()
        End If
        Dim RPContent As New ReportViewer
        With RPContent
            .Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            .Location = New System.Drawing.Point(12, 25)
            ' Size follows the form, leaving 281 pixels of width and 78 of height uncovered; the
            ' anchors keep those gaps when the form is resized.
            .Size = New System.Drawing.Size(Me.Size.Width - 281, Me.Size.Height - 78)
            .BackgroundImageLayout = ImageLayout.Center
            .BorderStyle = BorderStyle.None
            .Name = "ReportContent"
            .TabIndex = 16
        End With

        Me.ReportContent = RPContent
        Me.Controls.Add(RPContent)

        ' Stored settings replace the line and fold fields on every call, so ProcessData2 always
        ' works from the stored layout.
        printing_para = GetPrintingParameters("ACCOUNT PASSBOOK")
        page_1_line = printing_para.page_1
        page_2_line = printing_para.page_2
        center_fold = printing_para.center_fold
        starting_line = printing_para.starting_line

        ' Margins are copied only when the stored value is positive; a blank or zero value keeps
        ' whatever the control currently holds.
        If Val(printing_para.top_margin) > 0 Then TopMarginNumericUpDown.Value = printing_para.top_margin
        If Val(printing_para.left_margin) > 0 Then LeftMarginNumericUpDown.Value = printing_para.left_margin
        If Val(printing_para.bottom_margin) > 0 Then BottomMarginNumericUpDown.Value = printing_para.bottom_margin
        If Val(printing_para.right_margin) > 0 Then RightMarginNumericUpDown.Value = printing_para.right_margin
        ' Designs "2" and "3" select the other layouts; "1", blank or any other value falls back
        ' to design 1. The checked radio button also steers date format and columns in
        ' ProcessData2.
        Select Case printing_para.design
            Case "1"
                RadioButtonDesign1.Checked = True
                strReportName = "PririBex.ReportPrintingPassbookAccounts2.rdlc"
            Case "2"
                RadioButtonDesign2.Checked = True
                strReportName = "PririBex.ReportPrintingPassbookAccounts3.rdlc"
            Case "3"
                RadioButtonDesign3.Checked = True
                strReportName = "PririBex.ReportPrintingPassbookAccounts4.rdlc"
            Case Else
                RadioButtonDesign1.Checked = True
                strReportName = "PririBex.ReportPrintingPassbookAccounts2.rdlc"
        End Select

        ' The embedded definition is read as text and edited for paper and margins; its page size
        ' in centimetres is kept for Export and for the custom paper case in SetPrintParameters.
        Dim rptEditor As ReportEditor = New ReportEditor(ResStreamToString(strReportName))
        With rptEditor
            .SetPaper(nPaperType)
            .SetTopMargin(TopMarginNumericUpDown.Value)
            .SetBottomMargin(BottomMarginNumericUpDown.Value)
            .SetRightMargin(RightMarginNumericUpDown.Value)
            .SetLeftMargin(LeftMarginNumericUpDown.Value)
            nPageWidth = .PageWidthCM
            nPageHeight = .PageHeightCM
        End With

        ' The viewer loads the edited XML, not the embedded file, so paper and margin changes
        ' appear in the preview.
        ReportContent.LocalReport.LoadReportDefinition(StringToStream(rptEditor.XMLReport.InnerXml))
        ReportContent.LocalReport.EnableExternalImages = True

        ' Order matters: FillData fills dsTrandet, and ProcessData2 reads its first table and
        ' writes the rows bound below. If FillData failed, dsTrandet has no table, ProcessData2
        ' fails and clears its output, and the report shows no rows.
        FillData()

        ProcessData2()

        Dim hide_header As String = ""
        Dim prn_font_size As ReportParameter
        Dim prn_font_style As ReportParameter
        Dim header_line As ReportParameter

        ' The report receives "Solid" when only the header row is printed and "None" otherwise.
        If CheckBoxHeaderOnly.Checked = True Then
            hide_header = "Solid"
        Else
            hide_header = "None"
        End If

        ' Font size and style come from the stored printing parameters, not from the
        ' printing_font_size and printing_font_style fields.
        prn_font_size = New ReportParameter("printing_font_size", printing_para.printing_font_size)
        prn_font_style = New ReportParameter("printing_font_style", printing_para.printing_font)
        header_line = New ReportParameter("header_line", hide_header)

        Me.ReportContent.LocalReport.SetParameters(New ReportParameter() {prn_font_size})
        Me.ReportContent.LocalReport.SetParameters(New ReportParameter() {prn_font_style})
        Me.ReportContent.LocalReport.SetParameters(New ReportParameter() {header_line})

        Dim objDataSource As New Microsoft.Reporting.WinForms.ReportDataSource()
        ' This name must match the dataset name in the report definition for the viewer to find
        ' the rows.
        objDataSource.Name = "dsPassbookAccounts2_PassbookAccounts"
        objDataSource.Value = Me.myDataSetProcessed.Tables("PassbookAccounts")
        Me.ReportContent.LocalReport.DataSources.Add(objDataSource)
        Me.ReportContent.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
        Application.DoEvents()
        Me.ReportContent.ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.PageWidth

        Me.ReportContent.Visible = True


    End Sub

    ''' <summary>
    ''' Reads an embedded report definition. Names are namespace-qualified, such as
    ''' "PririBex.ReportPrintingPassbookAccounts2.rdlc". GetManifestResourceStream returns Nothing
    ''' for an unknown name, so a wrong name fails at the StreamReader.
    ''' </summary>
    Function ResStreamToString(ByVal strResourceName As String) As String
        ' GetEntryAssembly is the running executable, so the report definition must be embedded in
        ' it.
        Dim strmPointer As Stream = System.Reflection.Assembly.GetEntryAssembly. _
                               GetManifestResourceStream(strResourceName)
        Dim readEditor As New IO.StreamReader(strmPointer)
        ResStreamToString = readEditor.ReadToEnd
        readEditor.Close()
        readEditor = Nothing
        strmPointer = Nothing
    End Function

    ''' <summary>
    ''' Despite its parameter name, this takes the XML text itself and returns it as a stream
    ''' positioned at 0, ready for LoadReportDefinition; the writer is flushed but not closed,
    ''' because closing it would also close the MemoryStream the caller reads.
    ''' </summary>
    Function StringToStream(ByVal strResourceName As String) As Stream
        Dim TextStream As Stream = New MemoryStream(strResourceName.Length)
        Dim writeEditor As New IO.StreamWriter(TextStream)
        writeEditor.Write(strResourceName)
        writeEditor.Flush()
        TextStream.Position = 0
        StringToStream = TextStream
    End Function

    Private Sub RefreshReportButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RefreshReportButton.Click
        ' Index follows the combo's list order: 0 Letter, 1 Legal, 2 A4, 3 8X13, 4 8X5, 5 8X8; any
        ' other index keeps the previous paper type.
        Select Case PaperComboBox.SelectedIndex
            Case 0
                nPaperType = ReportEditor.PAPER_TYPE._Letter
            Case 1
                nPaperType = ReportEditor.PAPER_TYPE._Legal
            Case 2
                nPaperType = ReportEditor.PAPER_TYPE._A4
            Case 3
                nPaperType = ReportEditor.PAPER_TYPE._8X13
            Case 4
                nPaperType = ReportEditor.PAPER_TYPE._8X5
            Case 5
                nPaperType = ReportEditor.PAPER_TYPE._8X8
        End Select

        ' Rebuilds the whole report, so the paper choice and the header-only checkbox take effect;
        ' ShowReport may reset margins and design from stored parameters.
        Me.ShowReport()
    End Sub

    Private Sub PrintReportButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PrintReportButton.Click
        ' There is nothing to print until ShowReport has created the viewer.
        If Me.ReportContent Is Nothing Then Exit Sub

        ' Uses the viewer's built-in print dialog; the print method below is a separate path that
        ' this button does not use.
        Me.ReportContent.PrintDialog()

    End Sub

    ''' <summary>
    ''' Printer and paper are set first, then the report is rendered to EMF page files, then Print
    ''' raises PrintPage once per page. Finally closes and deletes the page files even when Print
    ''' throws.
    ''' </summary>
    Public Sub print()
        SetPrintParameters()
        ' With no usable printer the method stops before Export, so no page files exist yet.
        If Not Me.PDPrintDocument.PrinterSettings.IsValid Then
            MsgBox("Can't find printer")
            Exit Sub
        End If
        Try
            Export()
            Me.PDPrintDocument.Print()
        Finally
            RemoveStreams()
        End Try
    End Sub

    Sub SetPrintParameters()
        ' This procedure sets the paper size, orientation and printer. 

        Dim PaperSizeSetting As PaperKind
        ' A new PageSettings starts on the system default printer, whose name is copied to the
        ' document below.
        Dim PD As New PageSettings

        ' This line sets the printer. Substitute your printer name. 
        Me.PDPrintDocument.PrinterSettings.PrinterName = PD.PrinterSettings.PrinterName

        ' The four standard kinds are matched against the printer's paper list below. Any other
        ' paper type builds a custom size from the page size ShowReport stored; PaperSizeSetting
        ' then keeps its default value, PaperKind.Custom, so the matching loop leaves the custom
        ' size alone.
        Select Case (nPaperType)
            Case ReportEditor.PAPER_TYPE._Letter
                PaperSizeSetting = PaperKind.Letter
            Case ReportEditor.PAPER_TYPE._Legal
                PaperSizeSetting = PaperKind.Legal
            Case ReportEditor.PAPER_TYPE._A4
                PaperSizeSetting = PaperKind.A4
            Case ReportEditor.PAPER_TYPE._8X13
                PaperSizeSetting = PaperKind.Folio
            Case Else
                Dim pckSetting As New System.Drawing.Printing.PaperSize
                ' PaperSize works in hundredths of an inch: 21.59 cm / 2.54 * 100 gives 850, and
                ' the Single result converts to Integer on assignment.
                pckSetting.Height = nPageHeight / 2.54 * 100
                pckSetting.Width = nPageWidth / 2.54 * 100
                pckSetting.PaperName = "Custom"
                Me.PDPrintDocument.DefaultPageSettings.PaperSize = pckSetting
        End Select

        Dim PS As PaperSize
        ' Only a size the printer reports is applied; if none matches, the printer's default paper
        ' stays, and when several match, the last one wins.
        For Each PS In Me.PDPrintDocument.PrinterSettings.PaperSizes
            If PS.Kind = PaperSizeSetting AndAlso PaperSizeSetting <> PaperKind.Custom Then
                ' Set paper size. 
                Me.PDPrintDocument.DefaultPageSettings.PaperSize = PS
            End If
        Next PS

        Me.PDPrintDocument.DocumentName = My.Application.Info.ProductName & " - Passbook Printing"
    End Sub

    Sub Export()
        ' Device settings for the Image renderer with EMF output. Str always writes a period as
        ' the decimal separator and adds a leading space for positive numbers, hence Trim.
        ' Decimal.ToString follows the current culture, so any comma is replaced: 1,5 becomes
        ' 1.5cm.
        Dim deviceInfo As String = "<DeviceInfo>" & _
          "  <OutputFormat>EMF</OutputFormat>" & _
            "  <PageWidth>" & Str(nPageWidth).Trim & "cm</PageWidth>" & _
            "  <PageHeight>" & Str(nPageHeight).Trim & "cm</PageHeight>" & _
            "  <MarginTop>" & TopMarginNumericUpDown.Value.ToString.Trim.Replace(",", ".") & "cm</MarginTop>" & _
            "  <MarginLeft>" & LeftMarginNumericUpDown.Value.ToString.Trim.Replace(",", ".") & "cm</MarginLeft>" & _
            "  <MarginRight>" & RightMarginNumericUpDown.Value.ToString.Trim.Replace(",", ".") & "cm</MarginRight>" & _
            "  <MarginBottom>" & BottomMarginNumericUpDown.Value.ToString.Trim.Replace(",", ".") & "cm</MarginBottom>" & _
          "</DeviceInfo>"

        Dim warnings() As Warning = Nothing
        ' A fresh list for each export; CreateStream appends to it as Render asks for each page.
        m_streams = New List(Of Stream)()

        ' Render calls CreateStream once per page and writes that page's EMF into the returned
        ' file stream; the warnings it collects are not examined.
        ReportContent.LocalReport.Render("Image", deviceInfo, AddressOf CreateStream, warnings)

        ' Streams are rewound so PrintPage can read each metafile from its start.
        For Each stream As Stream In m_streams
            stream.Position = 0
        Next

    End Sub

    Private Function CreateStream(ByVal name As String, _
      ByVal fileNameExtension As String, ByVal encoding As _
    Encoding, ByVal mimeType As String, ByVal willSeek As Boolean) As Stream
        ' Each page goes to a file in the application directory, named from the renderer's name
        ' and extension; FileMode.Create overwrites a file of the same name, and RemoveStreams
        ' later deletes these .emf files.
        Dim stream As Stream = New FileStream(My.Application.Info.DirectoryPath _
            & "\" & name & "." & fileNameExtension, _
            FileMode.Create)
        m_streams.Add(stream)
        Return stream
    End Function

    ''' <summary>
    ''' Closes every stream first so the files are no longer held open, then deletes every top-level
    ''' .emf file in the application directory, which covers each page CreateStream wrote. Resetting
    ''' m_currentPageIndex lets the next print start at page 0.
    ''' </summary>
    Public Sub RemoveStreams()
        Dim DelExist As Boolean
        If m_streams IsNot Nothing Then
            For Each stream As Stream In m_streams
                stream.Close()
                stream = Nothing

            Next
        End If
        m_currentPageIndex = 0
        Dim FilesToDelete As ObjectModel.ReadOnlyCollection(Of String) = _
        My.Computer.FileSystem.GetFiles( _
        My.Application.Info.DirectoryPath, _
         FileIO.SearchOption.SearchTopLevelOnly, "*.emf")

        For Each FoundFile As String In FilesToDelete
            ' A file already gone between listing and deleting is skipped.
            DelExist = My.Computer.FileSystem.FileExists(FoundFile)
            If DelExist Then
                File.Delete(FoundFile)
            End If
        Next
    End Sub

    Private Sub PDPrintDocument_PrintPage(ByVal sender As System.Object, _
      ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PDPrintDocument.PrintPage
        Try
            ' Each event draws one rendered page stretched to the full page bounds, so the
            ' report's own margins place the content.
            Using pageImage As New Metafile(m_streams(m_currentPageIndex))

                e.Graphics.DrawImage(pageImage, e.PageBounds)
            End Using

            m_currentPageIndex += 1
            ' With three pages, the events use indexes 0, 1 and 2; after the third the index is 3,
            ' which is not below 3, so printing stops.
            e.HasMorePages = (m_currentPageIndex < m_streams.Count)
        Catch ex As Exception
            ' The error shows the page index; HasMorePages is left False, so the job ends after
            ' this page.
            MsgBox(m_currentPageIndex & " - PDPrintDocument_PrintPage -" & ex.Message)
        End Try
    End Sub

    Private Sub FillData()
        Dim mySQL As String

        Dim cmd As New MySqlCommand
        Try
            ' Both targets are emptied first: the laid-out rows, and the raw tables, so Fill
            ' creates a fresh first table instead of adding to an old one.
            myDataSetProcessed.Tables("PassbookAccounts").Clear()
            dsTrandet.Tables.Clear()

            cmd.Connection = myConn
            ' VERY IMPORTANT TO ORDER BY doc_date,tran.idtran
            mySQL = "SELECT td.idtrandet," & _
                                 "t.doc_date," & _
                                 "dt.doc_type," & _
                                 "d.doc_num," & _
                                 "td.debit," & _
                                 "td.credit," & _
                                 "td.check_in" & _
                            " FROM trandet td" & _
                            " LEFT JOIN trandet_account ta ON td.idtrandet=ta.idtrandet" & _
                            " LEFT JOIN tran t ON td.idtran=t.idtran" & _
                            " LEFT JOIN doc_type dt ON t.iddoc_type=dt.iddoc_type" & _
                            " LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num" & _
                            " WHERE ta.idaccount_register=@idaccount_register AND t.posted='1' AND t.cancelled='0'" & _
                            " ORDER BY t.doc_date,t.idtran"

            ' Only posted, uncancelled transactions linked to the register are selected; the WHERE
            ' tests on ta and t drop rows where those left joins found nothing. The
            ' date-then-transaction order is what the running balance and line numbering in
            ' ProcessData2 follow.
            cmd.CommandText = mySQL
            ' Parameter binding keeps the register id out of the SQL text.
            cmd.Parameters.AddWithValue("@idaccount_register", idaccount_register)
            ' The command runs once here and again inside Fill below, which is the call that loads
            ' the rows.
            cmd.ExecuteNonQuery()

            myAdapter.SelectCommand = cmd
            ' Fill adds a table to dsTrandet, which ProcessData2 reads as Tables(0).
            myAdapter.Fill(dsTrandet)
        Catch ex As Exception
            ' On failure only a message appears, and dsTrandet is left with no tables.
            MsgBox(ex.Message)
        Finally
            cmd.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Builds each passbook line as one fixed-width text string in a line_print column, where
    ''' ProcessData2 fills separate columns; the layout rules are the same: skipped lines, one
    ''' center fold, and a cap at page_1_line plus page_2_line.
    ''' </summary>
    Private Sub ProcessData()
        Dim debit, credit As Double
        Dim balance As Double
        Dim line_number_small As Integer
        Dim idtrandet_found As Boolean
        Dim line_total As Integer
        Dim str_row1 As String
        Dim str_row2 As String
        Dim str_row3 As String
        Dim str_row4 As String
        Dim str_row5 As String
        Dim str_row6 As String
        Dim str_row7 As String
        Dim str_row8 As String
        Dim str_row9 As String
        Dim str_row10 As String

        Dim dr As DataRow
        Dim n As Integer = 0
        Try
            idtrandet_found = False
            balance = 0

            ' line_number converts implicitly from text; this counter is the printed line number
            ' of the next row written.
            line_number_small = line_number
            center_fold_done = False

            ' Last printable line: with 12 lines on each page, line_total is 24.
            line_total = CDbl(page_1_line) + CDbl(page_2_line)
            With dsTrandet.Tables(0)

                If .Rows.Count > 0 Then
                    ' Header-only mode writes the column titles and a rule line, then stops
                    ' without any transaction rows.
                    If CheckBoxHeaderOnly.Checked = True Then

                        With myDataSetProcessed.Tables(0)
                            str_row2 = "Ln"
                            str_row3 = "Date"
                            str_row4 = "Ref"

                            str_row7 = "Withdrawal"
                            str_row5 = "Deposit"
                            str_row6 = "Balance"
                            str_row8 = "Ck"
                            str_row9 = "Tlr"

                            ' Rule widths 2, 9, 10, 10, 10, 11, 2 and 3 match the padding of the
                            ' data line below, so each run of = sits under its column.
                            str_row1 = "".PadLeft(2, "=") & " " & "".PadLeft(9, "=") & " " & "".PadLeft(10, "=") & " " & "".PadLeft(10, "=") & " " & "".PadLeft(10, "=") & " " & "".PadLeft(11, "=") & " " & "".PadLeft(2, "=") & " " & "".PadLeft(3, "=")
                            str_row10 = str_row2.PadLeft(2, " ") & " " & str_row3.PadLeft(9, " ") & " " & str_row4.PadLeft(10, " ") & " " & str_row7.PadLeft(10, " ") & " " & str_row5.PadLeft(10, " ") & " " & str_row6.PadLeft(11, " ") & " " & str_row8.PadLeft(2, " ") & " " & str_row9.PadLeft(3, " ")

                            dr = .NewRow()
                            dr("line_print") = str_row10
                            .Rows.Add(dr)

                            dr = .NewRow()
                            dr("line_print") = str_row1
                            .Rows.Add(dr)
                        End With

                        Exit Sub
                    End If

                    ' Two blank rows always come first here, where ProcessData2 uses starting_line
                    ' instead.
                    For n = 1 To 2
                        With myDataSetProcessed.Tables(0)
                            dr = .NewRow()
                            dr("line_print") = ""
                            .Rows.Add(dr)
                        End With
                    Next n

                    If line_number > 1 Then
                        For n = 1 To line_number - 1
                            If center_fold_done = False Then
                                If n > page_1_line Then
                                    For m As Integer = 1 To center_fold
                                        With myDataSetProcessed.Tables(0)
                                            dr = .NewRow()
                                            dr("line_print") = ""
                                            .Rows.Add(dr)
                                        End With
                                    Next m
                                    center_fold_done = True
                                End If

                            End If
                            With myDataSetProcessed.Tables(0)
                                dr = .NewRow()
                                dr("line_print") = ""
                                .Rows.Add(dr)
                            End With
                        Next n
                    End If

                    ' Every fetched row is walked so the balance covers the whole history, but
                    ' rows are written only from the idtrandet row onward.
                    For n = 0 To .Rows.Count - 1

                        ' Stops once the line counter passes the last line of the second page.
                        If line_number_small > line_total Then Exit For

                        Dim doc_date_temp As String = Format(.Rows(n).Item("doc_date"), "MMM-dd-yy")
                        If RadioButtonDesign2.Checked Then doc_date_temp = Format(.Rows(n).Item("doc_date"), "MM-dd-yy")

                        Dim doc_type As String = CStr(.Rows(n).Item("doc_type"))
                        Dim doc_num As String = Trim(CStr(.Rows(n).Item("doc_num")))
                        debit = Math.Round(.Rows(n).Item("debit"), 2)
                        credit = Math.Round(.Rows(n).Item("credit"), 2)
                        Dim check_in As String = ""
                        If IsDBNull(.Rows(n).Item("check_in")) = False Then
                            check_in = CStr(.Rows(n).Item("check_in"))
                        End If

                        ' The running balance is credits minus debits, each rounded to cents: a
                        ' deposit of 100 then a withdrawal of 30.25 give 100 then 69.75.
                        balance = balance + Math.Round(credit - debit, 2)
                        ' Zero amounts print as blanks; FormatNumber uses two decimals, a leading
                        ' zero and parentheses for negatives, so -25 shows as (25.00).
                        Dim str_balance As String = IIf(debit = 0, "", FormatNumber(debit, 2, TriState.True, TriState.True))
                        Dim str_deposit As String = IIf(credit = 0, "", FormatNumber(credit, 2, TriState.True, TriState.True))

                        Dim str_totals As String = IIf(balance = 0, "", FormatNumber(balance, 2, TriState.True, TriState.True))

                        ' Columns are right-aligned to widths 2, 9, 10, 10, 10, 11, 2 and 3 and
                        ' joined by single spaces; PadLeft never shortens text, so a longer value
                        ' pushes later columns right.
                        str_row1 = line_number_small.ToString.PadLeft(2, " ") & " " & doc_date_temp.PadLeft(9, " ") & " " & doc_num.PadLeft(10, " ") & " " & str_balance.PadLeft(10, " ") & " " & str_deposit.PadLeft(10, " ") & " " & str_totals.PadLeft(11, " ") & " " & check_in.PadLeft(2, " ") & " " & gsUserInitial.PadLeft(3, " ")


                        ' Once the chosen row is met the flag stays True, so that row and every
                        ' later one are written.
                        If idtrandet = .Rows(n).Item("idtrandet") Then
                            idtrandet_found = True
                        End If

                        If idtrandet_found = True Then
                            If center_fold_done = False Then
                                ' The fold goes in just before the first written line past
                                ' page_1_line.
                                If line_number_small > page_1_line Then
                                    For m As Integer = 1 To center_fold
                                        With myDataSetProcessed.Tables(0)
                                            dr = .NewRow()
                                            dr("line_print") = ""
                                            .Rows.Add(dr)
                                        End With
                                    Next m
                                    center_fold_done = True
                                End If

                            End If
                            With myDataSetProcessed.Tables(0)
                                dr = .NewRow()
                                dr("line_print") = str_row1
                                .Rows.Add(dr)

                            End With
                            line_number_small = line_number_small + 1

                        End If
                    Next
                End If
            End With
            Exit Sub


        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
    End Sub

    Private Sub ProcessData2()
        Dim debit, credit As Double
        Dim balance As Double
        Dim line_number_small As Integer
        Dim idtrandet_found As Boolean
        Dim line_total As Integer

        Dim str_line_number As String
        Dim str_doc_date As String
        Dim str_doc_num As String
        Dim str_debit As String
        Dim str_credit As String
        Dim str_balance As String
        Dim str_check_in As String
        Dim str_teller As String

        Dim dr As DataRow
        Dim n As Integer = 0
        Try
            idtrandet_found = False
            balance = 0

            ' The counter starts at the resume line and numbers each written row.
            line_number_small = line_number
            center_fold_done = False

            ' CDbl turns the stored text into numbers; a blank value fails here and the Catch
            ' clears the output.
            line_total = CDbl(page_1_line) + CDbl(page_2_line)
            With dsTrandet.Tables(0)

                ' An account with no transactions adds no rows at all, not even the header.
                If .Rows.Count > 0 Then
                    If CheckBoxHeaderOnly.Checked = True Then
                        With myDataSetProcessed.Tables(0)
                            ' Design 3's header row carries the account name in two columns and
                            ' the client code in the balance column; the other designs get column
                            ' titles.
                            If RadioButtonDesign3.Checked Then
                                str_line_number = account_name
                                str_doc_date = account_name
                                str_doc_num = ""
                                str_debit = ""
                                str_credit = ""
                                str_balance = client_code
                                str_check_in = ""
                                str_teller = ""
                                dr = .NewRow()
                                dr("line_number") = str_line_number
                                dr("doc_date") = str_doc_date
                                dr("doc_num") = str_doc_num
                                dr("debit") = str_debit
                                dr("credit") = str_credit
                                dr("balance") = str_balance
                                dr("check_in") = str_check_in
                                dr("teller") = str_teller
                                .Rows.Add(dr)

                            Else
                                str_line_number = "LN"
                                str_doc_date = "DATE"
                                str_doc_num = "REF#"
                                str_debit = "W/DRAWAL"
                                str_credit = "DEPOSIT"
                                str_balance = "BALANCE"
                                str_check_in = "C"
                                str_teller = "TID"

                                dr = .NewRow()
                                dr("line_number") = str_line_number
                                dr("doc_date") = str_doc_date
                                dr("doc_num") = str_doc_num
                                dr("debit") = str_debit
                                dr("credit") = str_credit
                                dr("balance") = str_balance
                                dr("check_in") = str_check_in
                                dr("teller") = str_teller
                                .Rows.Add(dr)
                            End If
                        End With
                        Exit Sub
                    End If

                    ' starting_line from the stored parameters sets the number of leading blank
                    ' rows; 0 adds none.
                    For n = 1 To CInt(printing_para.starting_line)
                        With myDataSetProcessed.Tables(0)
                            dr = .NewRow()
                            dr("line_number") = " "
                            .Rows.Add(dr)
                        End With
                    Next n

                    ' Lines already printed in the passbook become blank rows, with the fold
                    ' inserted once if they run past page_1_line.
                    If line_number > 1 Then
                        For n = 1 To line_number - 1
                            If center_fold_done = False Then
                                If n > page_1_line Then
                                    For m As Integer = 1 To center_fold
                                        With myDataSetProcessed.Tables(0)
                                            dr = .NewRow()
                                            dr("line_number") = " "
                                            .Rows.Add(dr)
                                        End With
                                    Next m
                                    center_fold_done = True
                                End If

                            End If
                            With myDataSetProcessed.Tables(0)
                                dr = .NewRow()
                                dr("doc_date") = " "
                                .Rows.Add(dr)
                            End With
                        Next n
                    End If

                    ' All rows feed the balance; writing begins at the idtrandet row and ends once
                    ' line_total is passed.
                    For n = 0 To .Rows.Count - 1

                        If line_number_small > line_total Then Exit For

                        Dim doc_date_temp As String = Format(.Rows(n).Item("doc_date"), "MMM-dd-yy")
                        If RadioButtonDesign2.Checked Then doc_date_temp = Format(.Rows(n).Item("doc_date"), "MM-dd-yy")
                        ' Date format follows the design: MMM-dd-yy by default, MM-dd-yy for
                        ' design 2, MM/dd/yyyy for design 3.
                        If RadioButtonDesign3.Checked Then doc_date_temp = Format(.Rows(n).Item("doc_date"), "MM/dd/yyyy")

                        Dim doc_type As String = CStr(.Rows(n).Item("doc_type"))
                        Dim doc_num As String = Trim(CStr(.Rows(n).Item("doc_num")))
                        debit = Math.Round(.Rows(n).Item("debit"), 2)
                        credit = Math.Round(.Rows(n).Item("credit"), 2)
                        Dim check_in As String = ""
                        If IsDBNull(.Rows(n).Item("check_in")) = False Then
                            check_in = CStr(.Rows(n).Item("check_in"))
                        End If

                        ' Same running balance as in ProcessData: credit 50 then debit 80 leaves
                        ' -30, which prints as (30.00).
                        balance = balance + Math.Round(credit - debit, 2)
                        Dim str_withdrawal As String = IIf(debit = 0, "", FormatNumber(debit, 2, TriState.True, TriState.True))
                        Dim str_deposit As String = IIf(credit = 0, "", FormatNumber(credit, 2, TriState.True, TriState.True))

                        Dim str_totals As String = IIf(balance = 0, "", FormatNumber(balance, 2, TriState.True, TriState.True))

                        Dim str_row1 As String = line_number_small.ToString.PadLeft(2, " ") & " " & doc_date_temp.PadLeft(9, " ") & " " & doc_num.PadLeft(10, " ") & " " & str_withdrawal.PadLeft(10, " ") & " " & str_deposit.PadLeft(10, " ") & " " & str_totals.PadLeft(11, " ") & " " & check_in.PadLeft(2, " ") & " " & gsUserInitial.PadLeft(3, " ")


                        ' The id is compared as text; from the matching row on, every row is
                        ' written until line_total is passed.
                        If idtrandet = .Rows(n).Item("idtrandet") Then
                            idtrandet_found = True
                        End If

                        If idtrandet_found = True Then
                            If center_fold_done = False Then
                                If line_number_small > page_1_line Then
                                    For m As Integer = 1 To center_fold
                                        With myDataSetProcessed.Tables(0)
                                            dr = .NewRow()
                                            dr("line_number") = " "
                                            .Rows.Add(dr)
                                        End With
                                    Next m
                                    center_fold_done = True
                                End If

                            End If
                            With myDataSetProcessed.Tables(0)
                                dr = .NewRow()
                                dr("line_number") = line_number_small.ToString
                                dr("doc_date") = doc_date_temp
                                ' Design 3 shows the document type in the reference column instead
                                ' of the document number.
                                If RadioButtonDesign3.Checked Then
                                    dr("doc_num") = doc_type
                                Else
                                    dr("doc_num") = doc_num
                                End If
                                dr("debit") = str_withdrawal
                                dr("credit") = str_deposit
                                dr("balance") = str_totals
                                dr("check_in") = check_in
                                ' The teller column holds gsUserInitial on every row, not a value
                                ' taken from the transaction row.
                                dr("teller") = gsUserInitial
                                .Rows.Add(dr)

                            End With
                            line_number_small = line_number_small + 1

                        End If
                    Next
                End If
            End With

        Catch ex As Exception
            ' Any failure, such as a null debit or credit, ends processing; rows added so far are
            ' removed, so no partial passbook is printed.
            MsgBox(ex.Message)
            myDataSetProcessed.Tables("PassbookAccounts").Clear()

        End Try
    End Sub

    ''' <summary>
    ''' Close ends the form; the EMF page files are already gone, because print deletes them in its
    ''' Finally block.
    ''' </summary>
    Private Sub ButtonClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub
End Class
