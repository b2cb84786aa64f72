' Previews and prints a loan passbook page that shows capcon and loan columns line by line. The
' caller passes in the transaction grid, the document date to start from and the next free
' passbook line through write-only properties. ShowReport then loads the embedded RDLC layout,
' applies paper size and margins, rebuilds the report table with ProcessData2 and binds it to a
' newly created ReportViewer. Printing goes either through the viewer's own dialog or through
' print, which renders each page to an EMF file, draws those files one per page in PrintPage and
' then deletes them. Fields such as nPageWidth, nPageHeight and m_streams carry state between
' these steps, so ShowReport has to run before Export or print.
Imports System.Drawing.Printing
Imports System.IO
Imports System.Text
Imports MySql.Data.MySqlClient
Imports Microsoft.Reporting.WinForms
Imports System.Drawing.Imaging
Imports System.Reflection

''' <summary>
''' Expected order of use: set the *_pass properties, show the form, then Refresh (ShowReport)
''' builds the preview; print and the print button both depend on the ReportContent viewer created
''' by that step.
''' </summary>
Public Class frmPrintingPassbookLoansDALRENO

    ''' <summary>
    ''' Source rows for ProcessData2. Each row must expose cells named doc_date, capcon, withdrawal,
    ''' balance_capcon, loan, payment and balance_loan, or the lookup throws and the table is
    ''' emptied.
    ''' </summary>
    Private dgv_capconloan As DataGridView
    Private capconloan As DataSet
    ''' <summary>
    ''' Compared by value with each grid row's doc_date cell. The first equal row and every row
    ''' after it are printed; if no row matches, only the blank lead-in rows are produced.
    ''' </summary>
    Private doc_date_capcon As String
    Private idloan As String
    ''' <summary>
    ''' Next free passbook line, kept as text and converted to Integer in ProcessData2; non-numeric
    ''' text raises the conversion error handled there.
    ''' </summary>
    Private line_number As String
    Private idtrandet As String
    ''' <summary>
    ''' Lines per passbook page and the number of blank rows for the fold between the pages.
    ''' ShowReport overwrites all four from the LOAN PASSBOOK printing parameters, so values set
    ''' through the matching properties are replaced before ProcessData2 reads them.
    ''' </summary>
    Private page_1_line As String
    Private page_2_line As String
    Private center_fold As String
    Private starting_line As String
    Private short_name As String

    ''' <summary>
    ''' Records whether the center-fold blank rows were already inserted, so they appear at most
    ''' once per rebuild; ProcessData2 resets it to False on every run.
    ''' </summary>
    Private center_fold_done As Boolean = True

    Private myAdapter As New MySqlDataAdapter
    ''' <summary>
    ''' Typed dataset whose first table, CapconLoan, is rebuilt by ProcessData2 and bound to the
    ''' report under the data source name set in ShowReport.
    ''' </summary>
    Private myDataSetProcessed As New dsCapconPassbook
    Private myBindingSource As New BindingSource

    Private DocType_ID As String = ""
    Private objReportEditor As New ReportEditor

    Dim ReportContent As ReportViewer
    ''' <summary>
    ''' Manifest resource name of the embedded layout; ResStreamToString looks it up in the entry
    ''' assembly, so it must match the embedded name exactly.
    ''' </summary>
    Private strReportName As String = "PririBex.ReportPrintingPassbookLoansDALRENO.rdlc"
    ''' <summary>
    ''' Paper chosen from PaperComboBox on Refresh; it drives both the layout size in ShowReport and
    ''' the printer paper in SetPrintParameters.
    ''' </summary>
    Public nPaperType As ReportEditor.PAPER_TYPE = ReportEditor.PAPER_TYPE._Letter
    Private objDataSource As New ReportDataSource
    ''' <summary>
    ''' Page size in centimetres, starting at Letter (8.5 x 11 in). ShowReport replaces both with
    ''' the ReportEditor's page size. Export writes them with Str, which always uses a period as the
    ''' decimal separator and adds a leading space that Trim removes.
    ''' </summary>
    Private nPageWidth As Single = 21.59 'setup
    Private nPageHeight As Single = 27.94 'setup

    ''' <summary>
    ''' One stream per rendered EMF page, filled by CreateStream during Export, read in page order
    ''' by PrintPage and closed by RemoveStreams.
    ''' </summary>
    Private m_streams As IList(Of Stream) 'declare
    ''' <summary>
    ''' Index of the next page PrintPage will draw; RemoveStreams sets it back to 0 so the next job
    ''' starts at the first page.
    ''' </summary>
    Private m_currentPageIndex As Integer 'declare

    ''' <summary>
    ''' Settings loaded in ShowReport; its margins, page line counts, font and font size all feed
    ''' the preview.
    ''' </summary>
    Private printing_para As PRINTING_PARAMETERS = New PRINTING_PARAMETERS

    ''' <summary>
    ''' Every *_pass setter takes Object and assigns it to a typed field, so the conversion happens
    ''' at run time; a value that cannot be converted throws InvalidCastException when set.
    ''' </summary>
    Public WriteOnly Property dgv_capconloan_pass() As Object
        Set(ByVal value As Object)
            Me.dgv_capconloan = value
        End Set
    End Property

    Public WriteOnly Property capconloan_pass() As Object
        Set(ByVal value As Object)
            Me.capconloan = value
        End Set
    End Property

    Public WriteOnly Property doc_date_capcon_pass() As Object
        Set(ByVal value As Object)
            Me.doc_date_capcon = value
        End Set
    End Property

    Public WriteOnly Property idloan_pass() As Object
        Set(ByVal value As Object)
            Me.idloan = value
        End Set
    End Property

    Public WriteOnly Property line_number_pass() As Object
        Set(ByVal value As Object)
            Me.line_number = value
        End Set
    End Property
    Public WriteOnly Property idtrandet_pass() As Object
        Set(ByVal value As Object)
            Me.idtrandet = value
        End Set
    End Property
    Public WriteOnly Property page_1_line_pass() As Object
        Set(ByVal value As Object)
            Me.page_1_line = value
        End Set
    End Property
    Public WriteOnly Property page_2_line_pass() As Object
        Set(ByVal value As Object)
            Me.page_2_line = value
        End Set
    End Property
    Public WriteOnly Property center_fold_pass() As Object
        Set(ByVal value As Object)
            Me.center_fold = value
        End Set
    End Property
    Public WriteOnly Property starting_line_pass() As Object
        Set(ByVal value As Object)
            Me.starting_line = value
        End Set
    End Property

    Public WriteOnly Property short_name_pass() As Object
        Set(ByVal value As Object)
            Me.short_name = value
        End Set
    End Property


    ''' <summary>
    ''' Moves focus to the refresh button each time the form is activated, so a key press such as
    ''' Enter activates Refresh.
    ''' </summary>
    Private Sub frmPrintingPassbookAccounts_Activated(ByVal sender As Object, _
            ByVal e As System.EventArgs) Handles Me.Activated

        RefreshReportButton.Focus()

    End Sub

    Private Sub frmPrintingPassbookLoansDALRENO_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

    End Sub

    ''' <summary>
    ''' Index 0 is Letter, which matches nPaperType's starting value before the first Refresh.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PaperComboBox.SelectedIndex = 0 'setup
    End Sub

    ''' <summary>
    ''' Builds the preview from scratch. It replaces the viewer, loads the layout sized for
    ''' nPaperType and the current margins, rebuilds the data with ProcessData2 and sets the three
    ''' report parameters. Each call re-reads the stored printing parameters, so a margin edited in
    ''' the form is overwritten whenever the stored value is above zero.
    ''' </summary>
    Public Sub ShowReport()

        ' process the form queue
        Application.DoEvents()

        ' if already exists the controll
        ' of report viewer then remove
        ' from the collection and dispose
        ' this ensure any resource be free
        ' before create a new instance of
        ' report viewer
        If Me.ReportContent IsNot Nothing Then
            ' Removing and disposing the old viewer before adding a new one keeps repeated
            ' refreshes from stacking viewers on the form.
            Me.Controls.Remove(Me.ReportContent)
            Me.ReportContent.Dispose()
        End If


        ' create new instance of report control
        Dim ReportContent As New Microsoft.Reporting.WinForms.ReportViewer With {
            .Anchor = (((AnchorStyles.Top Or AnchorStyles.Bottom) _
                        Or AnchorStyles.Left) Or AnchorStyles.Right),
            .Location = New System.Drawing.Point(12, 35),
            .Size = New System.Drawing.Size(Me.Size.Width - 281, Me.Size.Height - 78),
            .BackgroundImageLayout = ImageLayout.Center,
            .BorderStyle = BorderStyle.None,
            .Name = "ReportContent"
        }


        ' Store the new viewer in the field, which the local of the same name shadows; without
        ' this, the print button, Export and the next ShowReport would still see the old, disposed
        ' viewer.
        Me.ReportContent = ReportContent
        Controls.Add(ReportContent)

        ' Builds a new editor from the embedded layout text on each call; this local shadows the
        ' objReportEditor field.
        Dim objReportEditor As ReportEditor = New ReportEditor(ResStreamToString(strReportName))

        Dim parameter As ReportParameter
        Dim parameter_font As ReportParameter
        Dim parameter_font_size As ReportParameter


        ' Loads the stored settings for the loan passbook; the page line counts taken from it
        ' replace whatever the caller set through the matching properties.
        printing_para = GetPrintingParameters("LOAN PASSBOOK")

        page_1_line = printing_para.page_1
        page_2_line = printing_para.page_2
        center_fold = printing_para.center_fold
        starting_line = printing_para.starting_line

        ' A stored margin is applied only when Val reads it as a number above zero, so text
        ' without a leading number leaves the control's current value. A value beyond the
        ' control's Minimum or Maximum throws ArgumentOutOfRangeException.
        If Val(printing_para.top_margin) > 0 Then
            TopMarginNumericUpDown.Value = printing_para.top_margin
        End If
        If Val(printing_para.left_margin) > 0 Then
            LeftMarginNumericUpDown.Value = printing_para.left_margin
        End If
        If Val(printing_para.bottom_margin) > 0 Then
            BottomMarginNumericUpDown.Value = printing_para.bottom_margin
        End If
        If Val(printing_para.right_margin) > 0 Then
            RightMarginNumericUpDown.Value = printing_para.right_margin
        End If

        With objReportEditor

            ' Paper is set before the margins, and the resulting page size is copied to nPageWidth
            ' and nPageHeight for Export and SetPrintParameters.
            .SetPaper(nPaperType)

            .SetTopMargin(Convert.ToSingle(TopMarginNumericUpDown.Value))
            .SetBottomMargin(Convert.ToSingle(BottomMarginNumericUpDown.Value))
            .SetRightMargin(Convert.ToSingle(RightMarginNumericUpDown.Value))
            .SetLeftMargin(Convert.ToSingle(LeftMarginNumericUpDown.Value))

            nPageWidth = .PageWidthCM
            nPageHeight = .PageHeightCM

        End With


        ' load report definitions
        ReportContent.LocalReport.LoadReportDefinition(StringToStream(objReportEditor.XMLReport.InnerXml))
        ReportContent.LocalReport.EnableExternalImages = True

        ' The table must be rebuilt before the data source is bound below. ProcessData2 also reads
        ' the page line counts loaded above, so it has to come after GetPrintingParameters.
        ProcessData2()

        Dim header As String = ""

        ' The same check box also switches ProcessData2 to a single caption row; header_line
        ' passes Solid or None to the layout.
        If CheckBoxHeaderOnly.Checked Then
            header = "Solid"
        Else
            header = "None"
        End If

        parameter_font_size = New ReportParameter("printing_font_size", printing_para.printing_font_size)
        parameter_font = New ReportParameter("printing_font_style", printing_para.printing_font)
        parameter = New ReportParameter("header_line", header)

        ReportContent.LocalReport.SetParameters(New ReportParameter() {parameter_font_size})
        ReportContent.LocalReport.SetParameters(New ReportParameter() {parameter_font})
        ReportContent.LocalReport.SetParameters(New ReportParameter() {parameter})

        ' create new instance of
        Dim reportDS As New ReportDataSource

        ' set the report data source name
        reportDS.Name = "dsCapconPassbook_CapconLoan"

        ' set a reference to data
        reportDS.Value = myDataSetProcessed.Tables("CapconLoan")

        ' adding the report data source to collection
        ReportContent.LocalReport.DataSources.Add(reportDS)

        ' define the report display mode
        ReportContent.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)

        ' process the form queue
        Application.DoEvents()

        ' set the zoom type to report content
        ReportContent.ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.PageWidth

        ' show the report content
        ReportContent.Visible = True

    End Sub

    ''' <summary>
    ''' Reads the layout file embedded in the entry assembly, meaning the executable rather than a
    ''' library, into a string. If the name is not found, GetManifestResourceStream returns Nothing
    ''' and the StreamReader constructor throws ArgumentNullException, which stops ShowReport.
    ''' </summary>
    Function ResStreamToString(ByVal strResourceName As String) As String

        Dim strResult As String
        Dim strmReportDefinition As Stream
        Dim asmbCurrent As [Assembly]
        Dim srReader As StreamReader

        ' get current executing assembly
        asmbCurrent = [Assembly].GetEntryAssembly()

        ' get report definitions as stream
        strmReportDefinition = _
            asmbCurrent.GetManifestResourceStream(strResourceName)

        ' read report definitions
        srReader = New StreamReader(strmReportDefinition)

        ' take stream as string value
        strResult = srReader.ReadToEnd

        ' close and release all handles
        srReader.Close() : srReader = Nothing
        ' Closing the reader already closed the resource stream; clearing this variable only drops
        ' the reference.
        strmReportDefinition = Nothing

        ' return a valid value
        Return strResult

    End Function

    ''' <summary>
    ''' Wraps the layout XML in a readable stream for LoadReportDefinition. The string length only
    ''' sets the starting capacity, and the MemoryStream grows if the encoded bytes need more room.
    ''' The writer is flushed but not closed, because closing it would also close memStream before
    ''' the report reads it.
    ''' </summary>
    Function StringToStream(ByVal strResourceName As String) As Stream

        Dim memStream As Stream = New MemoryStream(strResourceName.Length)
        Dim swStreamWriter As New StreamWriter(memStream)
        swStreamWriter.Write(strResourceName)
        swStreamWriter.Flush()

        ' skip the start pointer
        memStream.Position = 0

        ' return a valid stream value
        Return memStream

    End Function

    ''' <summary>
    ''' Maps the six combo entries, in order, to paper types; any other index leaves nPaperType
    ''' unchanged. The preview is then rebuilt, which also reloads the margins and the data.
    ''' </summary>
    Private Sub RefreshReportButton_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles RefreshReportButton.Click

        ' evaluate the selected index
        Select Case PaperComboBox.SelectedIndex

            Case 0
                ' set the paper type
                nPaperType = ReportEditor.PAPER_TYPE._Letter

            Case 1
                ' set the paper type
                nPaperType = ReportEditor.PAPER_TYPE._Legal

            Case 2
                ' set the paper type
                nPaperType = ReportEditor.PAPER_TYPE._A4

            Case 3
                ' set the paper type
                nPaperType = ReportEditor.PAPER_TYPE._8X13

            Case 4
                ' set the paper type
                nPaperType = ReportEditor.PAPER_TYPE._8X5

            Case 5
                ' set the paper type
                nPaperType = ReportEditor.PAPER_TYPE._8X8

        End Select

        ' show the report 
        ShowReport()

    End Sub

    ''' <summary>
    ''' Prints through the ReportViewer's own print dialog, a path separate from print,
    ''' PDPrintDocument and the EMF files; it does nothing until a preview exists.
    ''' </summary>
    Private Sub PrintReportButton_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles PrintReportButton.Click


        If ReportContent Is Nothing Then
            Exit Sub
        End If

        ReportContent.PrintDialog()

    End Sub

    ''' <summary>
    ''' Begin printing
    ''' </summary>
    Public Sub print()
        ' setup print information
        SetPrintParameters()

        ' if valid printer found
        If PDPrintDocument.PrinterSettings.IsValid Then

            ' Export must finish before Print starts, because PrintPage reads the streams Export
            ' fills. RemoveStreams runs in Finally, so the EMF files are closed and deleted even
            ' when rendering or printing throws.
            Try
                ' let's export the report
                Export()

                ' start the printing process
                PDPrintDocument.Print()
            Finally
                ' let's release all resource
                '-- see the comment RemoveStreams
                RemoveStreams()
            End Try

        Else

            ' else let's show alert message!
            MsgBox("Can't find printer")

        End If
    End Sub

    ''' <summary>
    ''' Sends output to the printer of a new PageSettings, which is the system default printer.
    ''' Letter, Legal, A4 and 8X13 are matched against the printer's own paper list, while 8X5 and
    ''' 8X8 get a custom size built from nPageWidth and nPageHeight.
    ''' </summary>
    Public Sub SetPrintParameters()
        ' Left at its default, PaperKind.Custom, in the custom cases, which makes the matching
        ' loop below skip them.
        Dim nPaperSetSize As System.Drawing.Printing.PaperKind
        ' create new instance of the page setting
        ' this is used to get current default printer
        Dim Printer_setting As New PageSettings

        ' set print document
        PDPrintDocument.PrinterSettings.PrinterName = Printer_setting.PrinterSettings.PrinterName 'setup

        ' evaluate the size and set the report printing width height
        Select Case nPaperType
            Case ReportEditor.PAPER_TYPE._Letter : nPaperSetSize = PaperKind.Letter 'setup
            Case ReportEditor.PAPER_TYPE._Legal : nPaperSetSize = PaperKind.Legal 'setup
            Case ReportEditor.PAPER_TYPE._A4 : nPaperSetSize = PaperKind.A4 'setup
            ' 8X13 is sent as Folio, the 8.5 x 13 in paper kind.
            Case ReportEditor.PAPER_TYPE._8X13 : nPaperSetSize = PaperKind.Folio 'setup

            Case Else
                ' create new instance of paper size
                Dim objPaperSize As New PaperSize

                ' set the height and width inch=cm*10/25.4
                objPaperSize.Height = (nPageHeight / 2.54) * 100
                ' PaperSize takes hundredths of an inch: a width of 21.59 cm is 21.59 / 2.54 = 8.5
                ' in, stored as 850. Assigning to the Integer property rounds any fraction.
                objPaperSize.Width = (nPageWidth / 2.54) * 100

                ' set the paper size name
                objPaperSize.PaperName = "Custom"

                ' set the print document paper size
                PDPrintDocument.DefaultPageSettings.PaperSize = objPaperSize

        End Select

        ' set the print document default page size

        Dim objPaperSize2 As PaperSize
        ' Picks the printer's entry for the chosen kind. If several entries match, the last one
        ' wins; if none match, DefaultPageSettings keeps its current paper size.
        For Each objPaperSize2 In PDPrintDocument.PrinterSettings.PaperSizes
            If objPaperSize2.Kind = nPaperSetSize AndAlso nPaperSetSize <> PaperKind.Custom Then
                PDPrintDocument.DefaultPageSettings.PaperSize = objPaperSize2
            End If
        Next

        ' set the print document name
        PDPrintDocument.DocumentName = My.Application.Info.ProductName & " - Passbook Printing" 'setup


    End Sub

    ''' <summary>
    ''' Start the export process
    ''' </summary>
    Public Sub Export()
        ' setup the device info for print
        ' in image format
        Dim deviceInfo As String = "<DeviceInfo>" _
                     & "  <OutputFormat>EMF</OutputFormat>" _
                     & "  <PageWidth>" & Str(nPageWidth).Trim _
                     & "cm</PageWidth>" _
                     & "  <PageHeight>" & Str(nPageHeight).Trim _
                     & "cm</PageHeight>" _
                     & "  <MarginTop>" & TopMarginNumericUpDown.Value.ToString.Trim.Replace(",", ".") _
                     & "cm</MarginTop>" _
                     & "  <MarginLeft>" & LeftMarginNumericUpDown.Value.ToString.Trim.Replace(",", ".") _
                     & "cm</MarginLeft>" _
                     & "  <MarginRight>" & RightMarginNumericUpDown.Value.ToString.Trim.Replace(",", ".") _
                     & "cm</MarginRight>" _
                     & "  <MarginBottom>" & BottomMarginNumericUpDown.Value.ToString.Trim.Replace(",", ".") _
                     & "cm</MarginBottom>" _
                     & "</DeviceInfo>"

        ' warning message while rendering process
        ' has been completed.
        Dim warnings() As Warning = Nothing

        ' create new instance of the list
        ' of stream the report render will
        ' produce
        m_streams = New List(Of Stream)

        ' rendering process
        ReportContent.LocalReport.Render("Image", _
            deviceInfo, AddressOf CreateStream, warnings)

        ' rewind all streams
        Dim stream As Stream
        ' Render leaves each stream positioned at its end, so rewinding lets the Metafile
        ' constructor in PrintPage read every page from the start.
        For Each stream In m_streams
            ' ensure that the first position of the
            ' stream is always zero
            stream.Position = 0
        Next stream

    End Sub

    ''' <summary>
    ''' Render calls this for each stream it needs, one per page in EMF output. Each page goes to a
    ''' file in the application folder named from the name and extension Render supplies, and
    ''' FileMode.Create overwrites a file left by an earlier run. The stream stays open in m_streams
    ''' for PrintPage.
    ''' </summary>
    Private Function CreateStream( _
                 ByVal name As String, _
                 ByVal fileNameExtension As String, _
                 ByVal encoding As Encoding, _
                 ByVal mimeType As String, _
                 ByVal willSeek As Boolean) As Stream

        ' create new instance of file stream
        ' hold the generated report format file
        Dim stream As Stream = New FileStream(My.Application.Info.DirectoryPath & "\" & name & "." & _
            fileNameExtension, FileMode.Create)

        ' add this stream to the collection, And
        ' later we need to release all resource
        ' allocated by this stream
        m_streams.Add(stream)

        ' return a valid resource handler
        Return stream

    End Function

    ''' <summary>
    ''' Closes every stream from the last Export, resets the page index and then deletes every
    ''' top-level .emf file in the application folder, including any not created by this form.
    ''' Closing has to come first, because File.Delete fails on a file an open FileStream still
    ''' holds. When nothing was exported, the Nothing list is skipped and only the file sweep runs.
    ''' </summary>
    Public Sub RemoveStreams()

        'this is used to clear unused emf
        If m_streams IsNot Nothing Then

            'declare
            Dim stream As Stream : For Each stream In m_streams
                ' close the open stream and release all resource
                ' allocated by this stream
                stream.Close() : stream = Nothing
            Next stream

        End If

        ' set the current page index
        m_currentPageIndex = 0

        ' start clearing the report image
        Dim fileName As String : For Each fileName In My.Computer.FileSystem.GetFiles(My.Application.Info.DirectoryPath, FileIO.SearchOption.SearchTopLevelOnly, "*.emf")
            ' does the file exist? if not
            If My.Computer.FileSystem.FileExists(fileName) Then
                ' delete it!
                System.IO.File.Delete(fileName)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Runs once per printed page and draws the stream at m_currentPageIndex stretched over the
    ''' whole page bounds; the EMF pages already include the margins set in Export. With three
    ''' streams the calls draw pages 0, 1 and 2, and HasMorePages becomes False after the third. If
    ''' drawing throws, HasMorePages stays at its default False and the job ends after the message.
    ''' </summary>
    Private Sub PDPrintDocument_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PDPrintDocument.PrintPage

        ' if everything OK?
        Try
            'declare
            Using metaFile As System.Drawing.Imaging.Metafile =
                New System.Drawing.Imaging.Metafile(m_streams(m_currentPageIndex))

                ' draw rendered report image to graphic device
                e.Graphics.DrawImage(metaFile, e.PageBounds)
            End Using

            ' increment the current index page
            m_currentPageIndex += 1

            ' is there more page to draw? if there is not then end here else
            ' the system will repetitively call this method with the next page
            e.HasMorePages = (m_currentPageIndex < m_streams.Count)

        Catch ex As Exception
            MsgBox(m_currentPageIndex & " - PDPrintDocument_PrintPage -" & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds table 0 with one row per report line. It adds a leading blank row, then a blank row
    ''' for each passbook line already used. When line page_1_line + 1 is reached it inserts
    ''' center_fold blank rows. Transaction rows follow from the doc_date_capcon row on and stop
    ''' after the last line of page 2. An empty grid leaves the table empty. Any conversion error
    ''' shows a message and empties the table, so no partial page is printed.
    ''' </summary>
    Private Sub ProcessData2()


        Try


            ' Clearing first makes each refresh start from an empty table; otherwise rows from the
            ' previous run would stay above the new ones.
            myDataSetProcessed.Tables(0).Clear()

            Dim doc_date_found As Boolean = False
            Dim capcon As Double = 0

            Dim line_number_int As Integer
            ' Implicit String-to-Integer conversion: fractional text is rounded, and non-numeric
            ' text throws, which the Catch turns into a message and an empty table.
            line_number_int = line_number

            center_fold_done = False


            ' Last printable line across both pages. With page_1_line 12 and page_2_line 12 this
            ' is 24, and entries numbered above it are not added.
            Dim number_of_lines As Integer = CDbl(page_1_line) + CDbl(page_2_line)


            With dgv_capconloan
                ' An empty grid adds no rows at all, not even the caption row or the lead-in rows.
                If .Rows.Count > 0 Then

                    'UPDATE HEADER
                    If CheckBoxHeaderOnly.Checked Then

                        ' Header-only mode writes one caption row and leaves, so no blank or
                        ' transaction rows follow and the page prints only the column titles.
                        With myDataSetProcessed.Tables(0)

                            Dim drNewRow_Dataset = .NewRow

                            drNewRow_Dataset("line_number") = "LN"
                            drNewRow_Dataset("doc_date") = "DATE"
                            drNewRow_Dataset("capcon") = "CAPCON"
                            drNewRow_Dataset("withdrawal") = "W/DRW"
                            drNewRow_Dataset("balance_capcon") = "BALANCE"
                            drNewRow_Dataset("loan") = "LOAN"
                            drNewRow_Dataset("payment") = "PAY"
                            drNewRow_Dataset("balance_loan") = "BALANCE"

                            .Rows.Add(drNewRow_Dataset)

                        End With

                        Exit Sub
                    End If

                    ' Exactly one blank row is always added ahead of the passbook lines.
                    For i = 1 To 1
                        With myDataSetProcessed.Tables(0)
                            Dim drNewRow_Dataset = .NewRow
                            drNewRow_Dataset("line_number") = " "
                            .Rows.Add(drNewRow_Dataset)
                        End With
                    Next

                    ' Placeholder rows for lines already used, so the first new entry lands on
                    ' line line_number; the string page counts are converted to numbers for the
                    ' comparisons. Example with page_1_line 12, center_fold 3 and line_number 15:
                    ' i runs from 1 to 14 and the three fold rows go in once at i = 13, giving 1 +
                    ' 12 + 3 + 2 = 18 rows before the first entry, which is numbered 15.
                    If line_number > 1 Then
                        For i As Integer = 1 To (line_number - 1)

                            If center_fold_done = False Then
                                If i > page_1_line Then
                                    For j As Integer = 1 To center_fold
                                        With myDataSetProcessed.Tables(0)
                                            Dim drNewRow_Dataset = .NewRow
                                            drNewRow_Dataset("line_number") = " "
                                            .Rows.Add(drNewRow_Dataset)
                                        End With
                                    Next

                                    center_fold_done = True
                                End If
                            End If

                            With myDataSetProcessed.Tables(0)
                                Dim drNewRow_Dataset = .NewRow
                                drNewRow_Dataset("doc_date") = " "
                                .Rows.Add(drNewRow_Dataset)
                            End With

                        Next
                    End If

                    For r = 0 To (.Rows.Count - 1)

                        If line_number_int > number_of_lines Then
                            Exit For
                        End If

                        ' doc_date_found is never reset, so the match only has to happen once;
                        ' rows that come before it in the grid are skipped.
                        If doc_date_capcon = .Rows(r).Cells("doc_date").Value Then
                            doc_date_found = True
                        End If

                        If doc_date_found = True Then

                            ' Covers the case where the lead-in loop did not reach the fold. When
                            ' the counter first passes page_1_line during printing, the fold rows
                            ' go in before that entry: with page_1_line 12 and line_number 10,
                            ' entries 10 to 12 print, then three blank rows, then entry 13.
                            If center_fold_done = False Then
                                If line_number_int > page_1_line Then
                                    For i As Integer = 1 To center_fold
                                        With myDataSetProcessed.Tables(0)
                                            Dim drNewRow_Dataset = .NewRow
                                            drNewRow_Dataset("line_number") = " "
                                            .Rows.Add(drNewRow_Dataset)
                                        End With
                                    Next

                                    center_fold_done = True
                                End If
                            End If

                            Dim short_date As String = ""
                            Dim capcon_str As String = ""
                            Dim withdraw As String = ""
                            Dim balance_capcon As String = ""
                            Dim loan As String = ""
                            Dim loan_payment As String = ""
                            Dim balance_loan As String = ""

                            ' The date is shown as month/day/two-digit year. Each amount gets two
                            ' decimals, a leading zero and parentheses for negatives, so -0.5
                            ' becomes (0.50).
                            short_date = Format(.Rows(r).Cells("doc_date").Value, "MM/dd/yy")
                            capcon_str = FormatNumber(.Rows(r).Cells("capcon").Value, 2, True, True)
                            withdraw = FormatNumber(.Rows(r).Cells("withdrawal").Value, 2, True, True)
                            balance_capcon = FormatNumber(.Rows(r).Cells("balance_capcon").Value, 2, True, True)
                            loan = FormatNumber(.Rows(r).Cells("loan").Value, 2, True, True)
                            loan_payment = FormatNumber(.Rows(r).Cells("payment").Value, 2, True, True)
                            balance_loan = FormatNumber(.Rows(r).Cells("balance_loan").Value, 2, True, True)

                            With myDataSetProcessed.Tables(0)
                                Dim drNewRow_Dataset = .NewRow

                                ' With CheckBoxNoCapCon checked, the three capcon columns print as
                                ' 0.00 while the loan columns keep their values; the row still
                                ' takes up a numbered line.
                                If CheckBoxNoCapCon.Checked Then
                                    drNewRow_Dataset("capcon") = "0.00"
                                    drNewRow_Dataset("withdrawal") = "0.00"
                                    drNewRow_Dataset("balance_capcon") = "0.00"
                                Else
                                    drNewRow_Dataset("capcon") = capcon_str
                                    drNewRow_Dataset("withdrawal") = withdraw
                                    drNewRow_Dataset("balance_capcon") = balance_capcon
                                End If

                                drNewRow_Dataset("doc_date") = short_date
                                drNewRow_Dataset("loan") = loan
                                drNewRow_Dataset("payment") = loan_payment
                                drNewRow_Dataset("balance_loan") = balance_loan

                                ' Only real entries carry a line number; lead-in, placeholder and
                                ' fold rows hold a space or nothing in this column.
                                drNewRow_Dataset("line_number") = line_number_int.ToString
                                .Rows.Add(drNewRow_Dataset)
                            End With

                            ' The counter advances only on added entries, which lets the limit
                            ' check at the top of the loop stop the output at the last line of
                            ' page 2.
                            line_number_int = line_number_int + 1

                        End If

                    Next

                End If

            End With

        Catch ex As Exception
            MsgBox(ex.Message)
            myDataSetProcessed.Tables(0).Clear()

        End Try
    End Sub

    ''' <summary>
    ''' Same page layout as ProcessData2, but it reads rows from the first table of capconloan by
    ''' column name instead of from the grid. It uses longer caption texts, always prints the capcon
    ''' amounts and, on error, keeps whatever rows were added before the message.
    ''' </summary>
    Private Sub ProcessData2_orig()

        Try


            myDataSetProcessed.Tables(0).Clear()

            Dim doc_date_found As Boolean = False
            Dim capcon As Double = 0

            Dim line_number_int As Integer
            line_number_int = line_number

            center_fold_done = False


            Dim number_of_lines As Integer = CDbl(page_1_line) + CDbl(page_2_line)


            With capconloan.Tables(0)
                If .Rows.Count > 0 Then

                    'UPDATE HEADER
                    If CheckBoxHeaderOnly.Checked Then

                        With myDataSetProcessed.Tables(0)

                            Dim drNewRow_Dataset = .NewRow

                            drNewRow_Dataset("line_number") = "LN"
                            drNewRow_Dataset("doc_date") = "DATE"
                            drNewRow_Dataset("capcon") = "CAPCON"
                            drNewRow_Dataset("withdrawal") = "W/DRAWAL"
                            drNewRow_Dataset("balance_capcon") = "BALANCE"
                            drNewRow_Dataset("loan") = "LOAN"
                            drNewRow_Dataset("payment") = "PAYMENT"
                            drNewRow_Dataset("balance_loan") = "BALANCE"

                            .Rows.Add(drNewRow_Dataset)

                        End With

                        Exit Sub


                    End If

                    For i = 1 To 1
                        With myDataSetProcessed.Tables(0)
                            Dim drNewRow_Dataset = .NewRow
                            drNewRow_Dataset("line_number") = " "
                            .Rows.Add(drNewRow_Dataset)
                        End With
                    Next


                    If line_number > 1 Then
                        For i As Integer = 1 To (line_number - 1)

                            If center_fold_done = False Then
                                If i > page_1_line Then
                                    For j As Integer = 1 To center_fold
                                        With myDataSetProcessed.Tables(0)
                                            Dim drNewRow_Dataset = .NewRow
                                            drNewRow_Dataset("line_number") = " "
                                            .Rows.Add(drNewRow_Dataset)
                                        End With
                                    Next

                                    center_fold_done = True
                                End If
                            End If

                            With myDataSetProcessed.Tables(0)
                                Dim drNewRow_Dataset = .NewRow
                                drNewRow_Dataset("doc_date") = " "
                                .Rows.Add(drNewRow_Dataset)
                            End With

                        Next
                    End If


                    For r = 0 To (.Rows.Count - 1)

                        If line_number_int > number_of_lines Then
                            Exit For
                        End If

                        ' Here doc_date comes from the DataRow field instead of a grid cell; the
                        ' same match-once rule applies.
                        If doc_date_capcon = .Rows(r)("doc_date") Then
                            doc_date_found = True
                        End If

                        If doc_date_found = True Then

                            If center_fold_done = False Then
                                If line_number_int > page_1_line Then

                                    For i As Integer = 1 To center_fold
                                        With myDataSetProcessed.Tables(0)
                                            Dim drNewRow_Dataset = .NewRow
                                            drNewRow_Dataset("line_number") = " "
                                            .Rows.Add(drNewRow_Dataset)
                                        End With
                                    Next

                                    center_fold_done = True
                                End If
                            End If

                            Dim docdate As String = ""
                            Dim capcon_str As String = ""
                            Dim withdraw As String = ""
                            Dim balance_capcon As String = ""
                            Dim loan As String = ""
                            Dim loan_payment As String = ""
                            Dim balance_loan As String = ""

                            docdate = Format(.Rows(r)("doc_date"), "MM/dd/yy")
                            capcon_str = FormatNumber(.Rows(r)("capcon"), 2, True, True)
                            withdraw = FormatNumber(.Rows(r)("withdrawal"), 2, True, True)
                            balance_capcon = FormatNumber(.Rows(r)("balance_capcon"), 2, True, True)

                            loan = FormatNumber(.Rows(r)("loan"), 2, True, True)
                            loan_payment = FormatNumber(.Rows(r)("payment"), 2, True, True)
                            balance_loan = FormatNumber(.Rows(r)("balance_loan"), 2, True, True)

                            With myDataSetProcessed.Tables(0)
                                Dim drNewRow_Dataset = .NewRow

                                drNewRow_Dataset("doc_date") = docdate
                                drNewRow_Dataset("capcon") = capcon_str
                                drNewRow_Dataset("withdrawal") = withdraw
                                drNewRow_Dataset("balance_capcon") = balance_capcon
                                drNewRow_Dataset("loan") = loan
                                drNewRow_Dataset("payment") = loan_payment
                                drNewRow_Dataset("balance_loan") = balance_loan

                                drNewRow_Dataset("line_number") = line_number_int.ToString
                                .Rows.Add(drNewRow_Dataset)
                            End With

                            line_number_int = line_number_int + 1

                        End If

                    Next

                End If

            End With

        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
    End Sub

    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()

    End Sub
End Class
