' A plain stand-in for the report viewer control (Microsoft.Reporting.WinForms: ReportViewer, LocalReport,
' ReportDataSource, ReportParameter, Warning, DisplayMode, ZoomMode), because that library is Windows-only,
' is not on NuGet for net48 under Mono and cannot be had here.
' Only the members the project's forms call are here. No RDLC is read or interpreted: RefreshReport shows,
' inside the viewer, the report's parameters (one read-only text box) and each data source's rows (one grid
' per data source, as the code handed them: DataTable, DataSet, BindingSource or any list). Render returns
' the same content as plain text (parameters, then each data source as CSV) in UTF-8 bytes, and PrintDialog
' "prints" that text through the printer stand-in (stubs/PrinterOutput.vb: a file under
' My.Settings.PrintOutputFolder).
Imports System.ComponentModel
Imports System.IO
Imports System.Text

Namespace Global.Microsoft.Reporting.WinForms

    Public Enum DisplayMode
        Normal = 0
        PrintLayout = 1
    End Enum

    Public Enum ZoomMode
        FullPage = 0
        PageWidth = 1
        Percent = 2
    End Enum

    Public Enum Severity
        Warning = 0
        [Error] = 1
    End Enum

    Public Class Warning
        Public Property Code As String = ""
        Public Property Message As String = ""
        Public Property ObjectName As String = ""
        Public Property ObjectType As String = ""
        Public Property Severity As Severity = Severity.Warning
    End Class

    Public Delegate Function CreateStreamCallback(ByVal name As String, ByVal extension As String, ByVal encoding As Encoding, ByVal mimeType As String, ByVal willSeek As Boolean) As Stream

    Public Class ReportParameter
        Private ReadOnly m_values As New System.Collections.Specialized.StringCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal name As String)
            Me.Name = name
        End Sub

        Public Sub New(ByVal name As String, ByVal value As String)
            Me.Name = name
            m_values.Add(value)
        End Sub

        Public Sub New(ByVal name As String, ByVal value As String, ByVal visible As Boolean)
            Me.New(name, value)
            Me.Visible = visible
        End Sub

        Public Sub New(ByVal name As String, ByVal values As String())
            Me.Name = name
            If values IsNot Nothing Then m_values.AddRange(values)
        End Sub

        Public Property Name As String
        Public Property Visible As Boolean = True

        Public ReadOnly Property Values As System.Collections.Specialized.StringCollection
            Get
                Return m_values
            End Get
        End Property
    End Class

    Public Class ReportDataSource
        Public Sub New()
        End Sub

        Public Sub New(ByVal name As String)
            Me.Name = name
        End Sub

        Public Sub New(ByVal name As String, ByVal dataSourceValue As Object)
            Me.Name = name
            Me.Value = dataSourceValue
        End Sub

        Public Property Name As String = ""
        Public Property Value As Object
        Public Property DataMember As String = ""
    End Class

    Public Class ReportDataSourceCollection
        Inherits System.Collections.ObjectModel.Collection(Of ReportDataSource)

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As ReportDataSource
            Get
                For Each ds As ReportDataSource In Me
                    If String.Equals(ds.Name, name, StringComparison.OrdinalIgnoreCase) Then Return ds
                Next
                Return Nothing
            End Get
        End Property
    End Class

    Public Class ServerReport
        Public Property BearerToken As String
        Public Property ReportPath As String = ""
        Public Property ReportServerUrl As Uri
    End Class

    Public Class LocalReport
        Private ReadOnly m_dataSources As New ReportDataSourceCollection
        Private ReadOnly m_parameters As New List(Of ReportParameter)

        Public Property ReportEmbeddedResource As String = ""
        Public Property ReportPath As String = ""
        Public Property DisplayName As String = ""
        Public Property EnableExternalImages As Boolean
        Public Property EnableHyperlinks As Boolean

        ' The report definition the code loaded (kept only so the stand-in can tell it was given one).
        Public Property ReportDefinition As String = ""

        Public ReadOnly Property DataSources As ReportDataSourceCollection
            Get
                Return m_dataSources
            End Get
        End Property

        Public ReadOnly Property Parameters As IList(Of ReportParameter)
            Get
                Return m_parameters
            End Get
        End Property

        Public Sub SetParameters(ByVal parameter As ReportParameter)
            SetParameters(New ReportParameter() {parameter})
        End Sub

        ''' <summary>
        ''' Any name is accepted, and a later parameter replaces an earlier one of the same name,
        ''' compared case-insensitively; the library's SetParameters instead checks each name
        ''' against the loaded report definition and throws for a name the report does not define.
        ''' </summary>
        Public Sub SetParameters(ByVal parameters As IEnumerable(Of ReportParameter))
            For Each p As ReportParameter In parameters
                If p Is Nothing Then Continue For
                m_parameters.RemoveAll(Function(x) String.Equals(x.Name, p.Name, StringComparison.OrdinalIgnoreCase))
                m_parameters.Add(p)
            Next
        End Sub

        ''' <summary>
        ''' The definition is kept only as text and is never parsed, so a malformed RDLC raises
        ''' nothing here; the library reports definition errors when it processes the report.
        ''' </summary>
        Public Sub LoadReportDefinition(ByVal definition As Stream)
            Using reader As New StreamReader(definition)
                ReportDefinition = reader.ReadToEnd()
            End Using
        End Sub

        Public Sub LoadReportDefinition(ByVal definition As TextReader)
            ReportDefinition = definition.ReadToEnd()
        End Sub

        Public Sub Refresh()
        End Sub

        Friend Sub Clear()
            m_dataSources.Clear()
            m_parameters.Clear()
            ReportEmbeddedResource = ""
            ReportPath = ""
            DisplayName = ""
            ReportDefinition = ""
        End Sub

        ''' <summary>The report's name as shown: DisplayName, else the file/resource name.</summary>
        Friend Function ReportName() As String
            If DisplayName <> "" Then Return DisplayName
            Dim n As String = If(ReportEmbeddedResource <> "", ReportEmbeddedResource, ReportPath)
            If n <> "" Then Return Path.GetFileNameWithoutExtension(n.Replace("\", "/"))
            Return "Report"
        End Function

        Public Function Render(ByVal format As String) As Byte()
            Return Render(format, Nothing)
        End Function

        ''' <summary>
        ''' Format and deviceInfo are ignored, so every format gives the same UTF-8 text; the
        ''' library renders PDF, Excel, Word or image output according to the format named.
        ''' </summary>
        Public Function Render(ByVal format As String, ByVal deviceInfo As String) As Byte()
            Return Encoding.UTF8.GetBytes(ToText())
        End Function

        ''' <summary>
        ''' The out values always describe plain text whatever format was asked for, unlike the
        ''' library, which reports the requested format's MIME type and file extension.
        ''' </summary>
        Public Function Render(ByVal format As String, ByVal deviceInfo As String, ByRef mimeType As String, ByRef encoding As String, ByRef fileNameExtension As String, ByRef streams As String(), ByRef warnings As Warning()) As Byte()
            mimeType = "text/plain"
            encoding = "utf-8"
            fileNameExtension = "txt"
            streams = New String() {}
            warnings = New Warning() {}
            Return Render(format, deviceInfo)
        End Function

        ''' <summary>Writes the whole text as one "page" into the one stream the callback gives.</summary>
        Public Sub Render(ByVal format As String, ByVal deviceInfo As String, ByVal createStream As CreateStreamCallback, ByRef warnings As Warning())
            ' The callback is asked for exactly one stream whatever the format; the library can
            ' ask it for one stream per rendered page.
            warnings = New Warning() {}
            Dim bytes As Byte() = Render(format, deviceInfo)
            Dim s As Stream = createStream(ReportName(), "txt", System.Text.Encoding.UTF8, "text/plain", False)
            s.Write(bytes, 0, bytes.Length)
        End Sub

        ''' <summary>Parameters ("name: value" lines), then each data source as a CSV block.</summary>
        Friend Function ToText() As String
            Dim sb As New StringBuilder
            sb.AppendLine(ReportName())
            sb.AppendLine()
            For Each p As ReportParameter In m_parameters
                sb.AppendLine(p.Name & ": " & String.Join(", ", p.Values.Cast(Of String)()))
            Next
            For Each ds As ReportDataSource In m_dataSources
                sb.AppendLine()
                sb.AppendLine("[" & ds.Name & "]")
                Dim list As IList = Nothing
                Dim props As PropertyDescriptorCollection = Nothing
                GetRows(ds, list, props)
                If list Is Nothing Then Continue For
                sb.AppendLine(String.Join(",", props.Cast(Of PropertyDescriptor)().Select(Function(pd) Csv(pd.Name))))
                For Each row As Object In list
                    If props.Count = 0 Then
                        sb.AppendLine(Csv(row))
                    Else
                        sb.AppendLine(String.Join(",", props.Cast(Of PropertyDescriptor)().Select(Function(pd) Csv(pd.GetValue(row)))))
                    End If
                Next
            Next
            Return sb.ToString()
        End Function

        Private Shared Function Csv(ByVal v As Object) As String
            Dim s As String = If(v Is Nothing OrElse TypeOf v Is DBNull, "", Convert.ToString(v, Globalization.CultureInfo.InvariantCulture))
            If s.IndexOfAny(New Char() {","c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0 Then s = """" & s.Replace("""", """""") & """"
            Return s
        End Function

        ''' <summary>
        ''' The rows of a data source as a list with its columns. A DataSet gives the table named after the
        ''' data source ("dsName_table"), else its first table; a plain IEnumerable is copied into a list.
        ''' </summary>
        Friend Shared Sub GetRows(ByVal ds As ReportDataSource, ByRef list As IList, ByRef props As PropertyDescriptorCollection)
            Dim value As Object = ds.Value
            Dim member As String = ds.DataMember
            If TypeOf value Is DataSet Then
                Dim dset As DataSet = DirectCast(value, DataSet)
                If member = "" Then
                    Dim tableName As String = If(ds.Name.Contains("_"), ds.Name.Substring(ds.Name.IndexOf("_"c) + 1), ds.Name)
                    If dset.Tables.Contains(tableName) Then
                        member = tableName
                    ElseIf dset.Tables.Count > 0 Then
                        member = dset.Tables(0).TableName
                    Else
                        Return
                    End If
                End If
                value = dset.Tables(member)
            End If
            If TypeOf value Is IListSource Then value = DirectCast(value, IListSource).GetList()
            If value IsNot Nothing AndAlso Not TypeOf value Is IList AndAlso TypeOf value Is IEnumerable Then
                value = DirectCast(value, IEnumerable).Cast(Of Object)().ToList()
            End If
            list = TryCast(value, IList)
            If list Is Nothing Then Return
            If TypeOf list Is ITypedList Then
                props = DirectCast(list, ITypedList).GetItemProperties(Nothing)
            ElseIf list.Count > 0 AndAlso list(0) IsNot Nothing Then
                props = TypeDescriptor.GetProperties(list(0))
            Else
                props = New PropertyDescriptorCollection(Nothing)
            End If
        End Sub
    End Class

    ''' <summary>The viewer: a read-only text box with the parameters over one tab (with a grid) per data source.</summary>
    Public Class ReportViewer
        Inherits UserControl

        Private ReadOnly m_localReport As New LocalReport
        Private ReadOnly m_serverReport As New ServerReport
        Private ReadOnly txtParameters As New TextBox
        Private ReadOnly tabData As New TabControl

        Public Sub New()
            txtParameters.Multiline = True
            txtParameters.ReadOnly = True
            txtParameters.ScrollBars = ScrollBars.Vertical
            txtParameters.Dock = DockStyle.Top
            txtParameters.Height = 110
            tabData.Dock = DockStyle.Fill
            Controls.Add(tabData)
            Controls.Add(txtParameters)
        End Sub

        Public ReadOnly Property LocalReport As LocalReport
            Get
                Return m_localReport
            End Get
        End Property

        Public ReadOnly Property ServerReport As ServerReport
            Get
                Return m_serverReport
            End Get
        End Property

        Public Property ZoomMode As ZoomMode = ZoomMode.PageWidth
        Public Property ZoomPercent As Integer = 100
        Public Property ShowProgress As Boolean = True
        Public Property ShowToolBar As Boolean = True
        Public Property DisplayMode As DisplayMode = DisplayMode.Normal

        Public Function SetDisplayMode(ByVal mode As DisplayMode) As Boolean
            DisplayMode = mode
            ' The print layout is drawn from the report as it stands, as a refresh would.
            If mode = DisplayMode.PrintLayout Then RefreshReport()
            Return True
        End Function

        Public Sub Reset()
            m_localReport.Clear()
            txtParameters.Clear()
            tabData.TabPages.Clear()
        End Sub

        ''' <summary>Shows the report's parameters and the rows of each of its data sources.</summary>
        Public Sub RefreshReport()
            ' No report is processed here: the viewer lists the parameters and the raw rows, where
            ' the library's viewer lays out and renders the report definition.
            Dim sb As New StringBuilder
            sb.AppendLine(m_localReport.ReportName())
            For Each p As ReportParameter In m_localReport.Parameters
                sb.AppendLine(p.Name & ": " & String.Join(", ", p.Values.Cast(Of String)()))
            Next
            txtParameters.Text = sb.ToString().TrimEnd()
            tabData.TabPages.Clear()
            For Each ds As ReportDataSource In m_localReport.DataSources
                Dim list As IList = Nothing
                Dim props As PropertyDescriptorCollection = Nothing
                LocalReport.GetRows(ds, list, props)
                Dim page As New TabPage(ds.Name)
                Dim grid As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False}
                If list IsNot Nothing Then grid.DataSource = list
                page.Controls.Add(grid)
                tabData.TabPages.Add(page)
            Next
        End Sub

        ''' <summary>Prints the rendered text through the printer stand-in; returns OK.</summary>
        Public Function PrintDialog() As DialogResult
            ' No dialog is shown and OK is always returned; the library shows a printer selection
            ' dialog and returns the user's choice.
            Global.PririBex.Stubs.PrinterOutput.Write(m_localReport.ReportName(), m_localReport.Render("TEXT"))
            Return DialogResult.OK
        End Function
    End Class

End Namespace
