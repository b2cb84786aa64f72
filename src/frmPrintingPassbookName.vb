' Prints the name page of a passbook from values the caller passes through write-only Object
' properties. Each time the form is shown, and on Refresh, ShowReport checks the name and works
' out the first line and the page and fold settings. It then has Fill_PassbookName fill the
' PassbookName table of the one dataset this form keeps, and binds that table to the embedded
' report along with the font values. Data exposes the same dataset afterwards.
Imports MySql.Data.MySqlClient
Imports Microsoft.Reporting.WinForms

''' <summary>
''' Prints the name page of a passbook: branch, account number, name and address, one text per
''' passbook line from line_number_pass, with the lines of the center fold left blank
''' (dsPassbookName). Set the *_pass properties before ShowDialog.
''' </summary>
Public Class frmPrintingPassbookName

    Dim branch As String = ""
    Dim account_number As String = ""
    Dim account_name As String = ""
    Dim address1 As String = ""
    Dim address2 As String = ""
    Dim address3 As String = ""
    Dim line_number As String = "1"
    Dim page_1_line As String = "0"
    Dim page_2_line As String = "0"
    Dim center_fold As String = "0"
    Dim starting_line As String = "1"
    Dim printing_font_size As String = ""
    Dim printing_font_style As String = ""
    Dim myDataSetProcessed As New dsPassbookName

    ''' <summary>
    ''' Every setter takes an Object and converts it to String on assignment; a Boolean True, for
    ''' example, becomes "True", and an Integer 1 becomes "1".
    ''' </summary>
    Public WriteOnly Property branch_pass() As Object
        Set(ByVal value As Object)
            branch = value
        End Set
    End Property
    Public WriteOnly Property account_number_pass() As Object
        Set(ByVal value As Object)
            account_number = value
        End Set
    End Property
    Public WriteOnly Property account_name_pass() As Object
        Set(ByVal value As Object)
            account_name = value
        End Set
    End Property
    Public WriteOnly Property address1_pass() As Object
        Set(ByVal value As Object)
            address1 = value
        End Set
    End Property
    Public WriteOnly Property address2_pass() As Object
        Set(ByVal value As Object)
            address2 = value
        End Set
    End Property
    Public WriteOnly Property address3_pass() As Object
        Set(ByVal value As Object)
            address3 = value
        End Set
    End Property
    Public WriteOnly Property line_number_pass() As Object
        Set(ByVal value As Object)
            line_number = value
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

    ''' <summary>The lines last shown.</summary>
    Public ReadOnly Property Data() As dsPassbookName
        Get
            Return myDataSetProcessed
        End Get
    End Property

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmPrintingPassbookName_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ShowReport()
    End Sub

    Private Sub ButtonRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRefresh.Click
        ShowReport()
    End Sub

    Private Sub ButtonPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrint.Click
        ReportViewer1.PrintDialog()
    End Sub

    ''' <summary>
    ''' Fills the name page lines and shows them. The first line is line_number_pass when given,
    ''' else starting_line_pass. Returns False when the name is empty.
    ''' </summary>
    Public Function ShowReport() As Boolean
        Try
            ' VB string comparison treats Nothing as equal to "", so a name passed as Nothing is
            ' also refused here.
            If account_name = "" Then
                MsgBox("Select a client first.", MsgBoxStyle.Information, Me.Text)
                Return False
            End If
            Dim start_line As Integer
            ' Picks the first line. For example, line_number "3" gives 3 whatever starting_line
            ' holds. If line_number is "0" and starting_line is "5", the result is 5. If both are
            ' blank or invalid, the result is 1.
            If Not Integer.TryParse(line_number, start_line) OrElse start_line < 1 Then
                If Not Integer.TryParse(starting_line, start_line) OrElse start_line < 1 Then start_line = 1
            End If
            Dim p1, p2 As Integer
            ' TryParse sets the output to 0 when it fails, so a blank or non-numeric page line is
            ' passed on as 0.
            Integer.TryParse(page_1_line, p1)
            Integer.TryParse(page_2_line, p2)
            ' Only "1" or "true" in any letter case turns the fold on, which also covers a Boolean
            ' True passed through the setter. Values such as "yes", "-1" or "" leave it off.
            Dim fold As Boolean = (center_fold = "1" OrElse String.Equals(center_fold, "True", StringComparison.OrdinalIgnoreCase))
            ' The six texts are passed by position, so reordering this array changes which text
            ' each slot of the name page receives.
            Fill_PassbookName(myDataSetProcessed.PassbookName, New String() {branch, account_number, account_name, address1, address2, address3}, start_line, p1, p2, fold)

            ReportViewer1.Reset()
            ReportViewer1.LocalReport.DisplayName = "Passbook Name"
            ' The definition is embedded in the assembly, and Reset must run before it is set so
            ' that nothing from an earlier page remains.
            ReportViewer1.LocalReport.ReportEmbeddedResource = "PririBex.ReportPrintingPassbookName.rdlc"
            ReportViewer1.LocalReport.DataSources.Clear()
            ' The data source name must match the dataset name in the embedded .rdlc for the
            ' filled table to bind.
            ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("dsPassbookName_PassbookName", CType(myDataSetProcessed.PassbookName, DataTable)))
            ' The two font parameters must be declared in the report definition; an undeclared
            ' name makes SetParameters throw into the catch below.
            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {New ReportParameter("printing_font_size", printing_font_size), New ReportParameter("printing_font_style", printing_font_style)})
            ReportViewer1.RefreshReport()
            Return True
        Catch ex As Exception
            ' Any failure in filling or binding shows the message and returns False; nothing is
            ' printed until Print is pressed.
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
            Return False
        End Try
    End Function

End Class
