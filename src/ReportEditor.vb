Imports System.Xml

''' <summary>
''' Edits a report definition (RDLC XML) before the report viewer loads it: paper size and
''' margins, all in centimetres. The printing screens build it from the embedded definition,
''' call SetPaper and the Set*Margin methods, then load XMLReport.InnerXml and read
''' PageWidthCM/PageHeightCM for their print settings.
''' </summary>
Public Class ReportEditor

    Public Enum PAPER_TYPE
        _Letter
        _Legal
        _A4
        _8X13
        _8X5
        _8X8
    End Enum

    Private m_xml As New XmlDocument
    Private m_width As Single = 21.59
    Private m_height As Single = 27.94

    Public Sub New()
    End Sub

    Public Sub New(ByVal report_definition As String)
        m_xml.LoadXml(report_definition)
        Dim value As Single
        If Single.TryParse(Replace(GetValue("PageWidth"), "cm", ""), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, value) Then m_width = value
        If Single.TryParse(Replace(GetValue("PageHeight"), "cm", ""), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, value) Then m_height = value
    End Sub

    Public ReadOnly Property XMLReport() As XmlDocument
        Get
            Return m_xml
        End Get
    End Property

    Public ReadOnly Property PageWidthCM() As Single
        Get
            Return m_width
        End Get
    End Property

    Public ReadOnly Property PageHeightCM() As Single
        Get
            Return m_height
        End Get
    End Property

    ''' <summary>
    ''' Width x height in cm: Letter 8.5x11 in, Legal 8.5x14 in, A4, 8X13 (Folio 8.5x13 in),
    ''' 8X5 (8.5x5 in) and 8X8 (8.5x8 in).
    ''' </summary>
    Public Sub SetPaper(ByVal paper As PAPER_TYPE)
        Select Case paper
            Case PAPER_TYPE._Letter : m_width = 21.59 : m_height = 27.94
            Case PAPER_TYPE._Legal : m_width = 21.59 : m_height = 35.56
            Case PAPER_TYPE._A4 : m_width = 21.0 : m_height = 29.7
            Case PAPER_TYPE._8X13 : m_width = 21.59 : m_height = 33.02
            Case PAPER_TYPE._8X5 : m_width = 21.59 : m_height = 12.7
            Case PAPER_TYPE._8X8 : m_width = 21.59 : m_height = 20.32
        End Select
        SetValue("PageWidth", m_width)
        SetValue("PageHeight", m_height)
    End Sub

    Public Sub SetTopMargin(ByVal cm As Single)
        SetValue("TopMargin", cm)
    End Sub

    Public Sub SetBottomMargin(ByVal cm As Single)
        SetValue("BottomMargin", cm)
    End Sub

    Public Sub SetLeftMargin(ByVal cm As Single)
        SetValue("LeftMargin", cm)
    End Sub

    Public Sub SetRightMargin(ByVal cm As Single)
        SetValue("RightMargin", cm)
    End Sub

    Private Function GetValue(ByVal element_name As String) As String
        If m_xml.DocumentElement Is Nothing Then Return ""
        Dim node As XmlNode = m_xml.SelectSingleNode("//*[local-name()='" & element_name & "']")
        If node Is Nothing Then Return ""
        Return node.InnerText
    End Function

    ''' <summary>
    ''' Writes the value into the element of that name; a definition without it gets it under its
    ''' Page element (RDLC 2010) or its root (RDLC 2005).
    ''' </summary>
    Private Sub SetValue(ByVal element_name As String, ByVal cm As Single)
        If m_xml.DocumentElement Is Nothing Then Exit Sub
        Dim text As String = cm.ToString("0.###", Globalization.CultureInfo.InvariantCulture) & "cm"
        Dim node As XmlNode = m_xml.SelectSingleNode("//*[local-name()='" & element_name & "']")
        If node Is Nothing Then
            Dim parent As XmlNode = m_xml.SelectSingleNode("//*[local-name()='Page']")
            If parent Is Nothing Then parent = m_xml.DocumentElement
            node = m_xml.CreateElement(element_name, m_xml.DocumentElement.NamespaceURI)
            parent.AppendChild(node)
        End If
        node.InnerText = text
    End Sub

End Class
