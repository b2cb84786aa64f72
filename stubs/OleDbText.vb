' A plain stand-in for Jet's text driver through System.Data.OleDb (OleDbConnection, OleDbCommand,
' OleDbDataAdapter), because Mono's System.Data.OleDb throws NotImplementedException ("OleDb is not
' implemented") and there is no Jet/ACE provider on this machine.
' The real types stay in System.Data.dll; these are declared in the program's root namespace, which VB
' searches before the file's "Imports System.Data.OleDb", so the one file that reads a CSV through OleDb
' (frmMigrationClient2) runs through them unchanged. Only what it calls: the connection string's
' Data Source names the folder, "SELECT * FROM [file.csv]" names the file in it; HDR=Yes (the default)
' takes the first line as column names. Like Jet, a column whose values are all whole numbers becomes
' Integer, all numbers Double, else String. Other SQL, Excel workbooks and other providers are not read.
Imports System.IO
Imports System.Text.RegularExpressions

Public Class OleDbConnection
    Implements IDisposable

    Public Sub New()
    End Sub

    Public Sub New(ByVal connectionString As String)
        Me.ConnectionString = connectionString
    End Sub

    Public Property ConnectionString As String = ""

    ''' <summary>The folder the connection string's Data Source names.</summary>
    Public ReadOnly Property DataSource As String
        Get
            Dim m As Match = Regex.Match(ConnectionString, "Data Source\s*=\s*([^;]*)", RegexOptions.IgnoreCase)
            Return If(m.Success, m.Groups(1).Value.Trim().Trim(""""c, "'"c), "")
        End Get
    End Property

    ''' <summary>False when the Extended Properties say HDR=No.</summary>
    Friend ReadOnly Property HasHeader As Boolean
        Get
            Return Not Regex.IsMatch(ConnectionString, "HDR\s*=\s*No", RegexOptions.IgnoreCase)
        End Get
    End Property

    Public Sub Open()
    End Sub

    Public Sub Close()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub
End Class

Public Class OleDbCommand
    Implements IDisposable

    Public Sub New()
    End Sub

    Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
        CommandText = cmdText
        Me.Connection = connection
    End Sub

    Public Property CommandText As String = ""
    Public Property Connection As OleDbConnection

    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub
End Class

Public Class OleDbDataAdapter
    Implements IDisposable

    Public Sub New()
    End Sub

    Public Sub New(ByVal selectCommand As OleDbCommand)
        Me.SelectCommand = selectCommand
    End Sub

    Public Property SelectCommand As OleDbCommand

    ''' <summary>Reads the CSV file the SELECT names into a new table of the DataSet; returns the row count.</summary>
    Public Function Fill(ByVal dataSet As DataSet) As Integer
        Dim m As Match = Regex.Match(SelectCommand.CommandText, "\bFROM\s+(\[([^\]]+)\]|(\S+))", RegexOptions.IgnoreCase)
        If Not m.Success Then Throw New InvalidOperationException("Only SELECT ... FROM [file] can be read: " & SelectCommand.CommandText)
        Dim fileName As String = If(m.Groups(2).Success, m.Groups(2).Value, m.Groups(3).Value).Replace("#", ".")
        Dim file As String = Path.Combine(SelectCommand.Connection.DataSource, fileName)

        Dim rows As New List(Of String())
        Using parser As New Microsoft.VisualBasic.FileIO.TextFieldParser(file, System.Text.Encoding.Default)
            parser.SetDelimiters(",")
            parser.HasFieldsEnclosedInQuotes = True
            While Not parser.EndOfData
                rows.Add(parser.ReadFields())
            End While
        End Using

        Dim table As New DataTable(fileName.Replace(".", "#"))
        Dim width As Integer = If(rows.Count = 0, 0, rows.Max(Function(r) r.Length))
        Dim header As String() = If(SelectCommand.Connection.HasHeader AndAlso rows.Count > 0, rows(0), New String() {})
        Dim data As List(Of String()) = If(header.Length > 0, rows.Skip(1).ToList(), rows)
        For c As Integer = 0 To width - 1
            Dim name As String = If(c < header.Length AndAlso header(c).Trim() <> "", header(c).Trim(), "F" & (c + 1))
            Dim values As IEnumerable(Of String) = data.Where(Function(r) c < r.Length AndAlso r(c).Trim() <> "").Select(Function(r) r(c).Trim())
            Dim colType As Type = GetType(String)
            If values.Any() Then
                If values.All(Function(v) Integer.TryParse(v, Nothing)) Then
                    colType = GetType(Integer)
                ElseIf values.All(Function(v) Double.TryParse(v, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, Nothing)) Then
                    colType = GetType(Double)
                End If
            End If
            table.Columns.Add(name, colType)
        Next
        For Each r As String() In data
            Dim row As DataRow = table.NewRow()
            For c As Integer = 0 To Math.Min(r.Length, width) - 1
                If r(c).Trim() = "" Then
                    row(c) = DBNull.Value
                ElseIf table.Columns(c).DataType Is GetType(String) Then
                    row(c) = r(c)
                Else
                    row(c) = Convert.ChangeType(r(c).Trim(), table.Columns(c).DataType, Globalization.CultureInfo.InvariantCulture)
                End If
            Next
            table.Rows.Add(row)
        Next
        dataSet.Tables.Add(table)
        Return table.Rows.Count
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub
End Class
