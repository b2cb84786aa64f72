Imports System.Drawing.Printing

''' <summary>
''' Prints a block of text (TextToPrint) in PrinterFont on the page size and margins set through
''' DefaultPageSettings, as many pages as the text needs.
''' </summary>
Public Class PCPrint
    Inherits PrintDocument

    Private _font As Font
    Private _text As String = ""
    Private _position As Integer

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal str As String)
        MyBase.New()
        _text = str
    End Sub

    ''' <summary>The text to print; lines end with vbNewLine.</summary>
    Public Property TextToPrint() As String
        Get
            Return _text
        End Get
        Set(ByVal value As String)
            _text = value
        End Set
    End Property

    ''' <summary>The font the text prints in; Times New Roman 10 when none is set.</summary>
    Public Property PrinterFont() As Font
        Get
            Return _font
        End Get
        Set(ByVal value As Font)
            _font = value
        End Set
    End Property

    Protected Overrides Sub OnBeginPrint(ByVal e As PrintEventArgs)
        MyBase.OnBeginPrint(e)
        If _font Is Nothing Then _font = New Font("Times New Roman", 10)
        _position = 0
    End Sub

    ''' <summary>Fills the page's margin bounds with as much of the rest of the text as fits.</summary>
    Protected Overrides Sub OnPrintPage(ByVal e As PrintPageEventArgs)
        MyBase.OnPrintPage(e)
        Dim area As New RectangleF(e.MarginBounds.Left, e.MarginBounds.Top, e.MarginBounds.Width, e.MarginBounds.Height)
        Dim format As New StringFormat(StringFormatFlags.LineLimit)
        Dim chars As Integer = 0
        Dim lines As Integer = 0
        Dim rest As String = _text.Substring(_position)
        e.Graphics.MeasureString(rest, _font, area.Size, format, chars, lines)
        e.Graphics.DrawString(rest, _font, Brushes.Black, area, format)
        _position += Math.Max(chars, 1)
        e.HasMorePages = _position < _text.Length
    End Sub

End Class
