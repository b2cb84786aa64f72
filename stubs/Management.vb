' A plain stand-in for WMI (System.Management: ManagementObjectSearcher, ManagementObject,
' ManagementObjectCollection, ManagementDateTimeConverter), because System.Management's searcher throws
' NotImplementedException under Mono and there is no WMI on this machine. System.Management.dll is not
' referenced, so these types take its place.
' Only what the project calls: a "SELECT * FROM Win32_OperatingSystem" query answers one object whose
' InstallDate is this machine's install time (the last write time of /etc/machine-id, else the creation
' time of the root folder) in WMI's DMTF datetime format "yyyyMMddHHmmss.ffffff+zzz". Other classes and
' properties answer nothing.
Imports System.Collections.ObjectModel
Imports System.IO
Imports System.Text.RegularExpressions

Namespace Global.System.Management

    Public Class ManagementObject
        Private ReadOnly m_properties As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        Friend Sub New(ByVal properties As IDictionary(Of String, Object))
            For Each kv In properties
                m_properties(kv.Key) = kv.Value
            Next
        End Sub

        ''' <summary>The property's value, or Nothing when the class has no such property here.</summary>
        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                Dim v As Object = Nothing
                m_properties.TryGetValue(propertyName, v)
                Return v
            End Get
        End Property

        Public Function GetPropertyValue(ByVal propertyName As String) As Object
            Return Item(propertyName)
        End Function
    End Class

    Public Class ManagementObjectCollection
        Inherits ReadOnlyCollection(Of ManagementObject)

        Friend Sub New(ByVal items As IList(Of ManagementObject))
            MyBase.New(items)
        End Sub
    End Class

    Public Class ManagementObjectSearcher
        Implements IDisposable

        Public Sub New(ByVal queryString As String)
            Me.QueryString = queryString
        End Sub

        Public Sub New(ByVal scope As String, ByVal queryString As String)
            Me.New(queryString)
        End Sub

        Public ReadOnly Property QueryString As String

        ''' <summary>Answers the WMI classes this machine can answer for; any other class gives no objects.</summary>
        Public Function [Get]() As ManagementObjectCollection
            Dim items As New List(Of ManagementObject)
            Dim m As Match = Regex.Match(QueryString, "\bFROM\s+(\w+)", RegexOptions.IgnoreCase)
            If m.Success AndAlso String.Equals(m.Groups(1).Value, "Win32_OperatingSystem", StringComparison.OrdinalIgnoreCase) Then
                Dim props As New Dictionary(Of String, Object)
                props("InstallDate") = ManagementDateTimeConverter.ToDmtfDateTime(InstallTime())
                props("CSName") = Environment.MachineName
                props("Caption") = Environment.OSVersion.VersionString
                items.Add(New ManagementObject(props))
            End If
            Return New ManagementObjectCollection(items)
        End Function

        Private Shared Function InstallTime() As DateTime
            If File.Exists("/etc/machine-id") Then Return File.GetLastWriteTime("/etc/machine-id")
            Return Directory.GetCreationTime(Path.GetPathRoot(Environment.CurrentDirectory))
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public NotInheritable Class ManagementDateTimeConverter
        Private Sub New()
        End Sub

        ''' <summary>Local time as DMTF: yyyyMMddHHmmss.ffffff then the UTC offset in minutes with its sign.</summary>
        Public Shared Function ToDmtfDateTime(ByVal [date] As DateTime) As String
            Dim offset As TimeSpan = TimeZoneInfo.Local.GetUtcOffset([date])
            Dim minutes As Integer = CInt(offset.TotalMinutes)
            Return [date].ToString("yyyyMMddHHmmss.ffffff", Globalization.CultureInfo.InvariantCulture) &
                If(minutes < 0, "-", "+") & Math.Abs(minutes).ToString("000")
        End Function

        ''' <summary>A DMTF datetime as local time.</summary>
        Public Shared Function ToDateTime(ByVal dmtfDate As String) As DateTime
            If dmtfDate Is Nothing OrElse dmtfDate.Length < 25 Then Throw New ArgumentOutOfRangeException(NameOf(dmtfDate))
            Dim local As DateTime = DateTime.ParseExact(dmtfDate.Substring(0, 21), "yyyyMMddHHmmss.ffffff", Globalization.CultureInfo.InvariantCulture)
            Dim minutes As Integer = Integer.Parse(dmtfDate.Substring(22, 3), Globalization.CultureInfo.InvariantCulture)
            If dmtfDate(21) = "-"c Then minutes = -minutes
            Dim utc As DateTime = DateTime.SpecifyKind(local.AddMinutes(-minutes), DateTimeKind.Utc)
            Return utc.ToLocalTime()
        End Function
    End Class

End Namespace
