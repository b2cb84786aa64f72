' Shows a cash voucher, with no bank or check fields, built from ten header values and a table of
' debit/credit lines. The caller sets the values through write-only *_pass properties and may pass
' its detail grid. Whenever the form becomes visible, or the refresh button is pressed,
' RefreshReport reloads a fixed .rdlc, sets the parameters and binds the lines that
' GetTranDetTable takes from the grid or, without one, from the database by idtran. Printing uses
' the viewer's print dialog, and a confirmed print sets the form's result to OK.
Imports Microsoft.Reporting.WinForms
Imports MySql.Data.MySqlClient

''' <summary>
''' The cash voucher of a cash disbursement: payee, amount in words and the debit/credit lines.
''' </summary>
Public Class frmPrintingCustomCVCash
    ''' <summary>
    ''' These are never cleared, so every setter the caller skips leaves the value from the previous
    ''' document in place.
    ''' </summary>
    Private pdoc_num As String = ""
    Private pdoc_date As String = ""
    Private pclient_code As String = ""
    Private paccount_name As String = ""
    Private ppayee As String = ""
    Private ptotal_amount As String = ""
    Private pamount_in_words As String = ""
    Private pexplanation As String = ""
    Private pidtran As String = ""
    Private pentered_by As String = ""
    ''' <summary>
    ''' While this holds a grid, its rows are printed and idtran is ignored for the lines; it is
    ''' read at refresh time, not copied.
    ''' </summary>
    Private pdgvTrandet As DataGridView

    WriteOnly Property doc_num_pass()
        Set(ByVal value)
            ' Nothing becomes "" and any other value becomes its text through the concatenation.
            pdoc_num = value & ""
        End Set
    End Property

    WriteOnly Property doc_date_pass()
        Set(ByVal value)
            pdoc_date = value & ""
        End Set
    End Property

    WriteOnly Property client_code_pass()
        Set(ByVal value)
            pclient_code = value & ""
        End Set
    End Property

    WriteOnly Property account_name_pass()
        Set(ByVal value)
            paccount_name = value & ""
        End Set
    End Property

    WriteOnly Property payee_pass()
        Set(ByVal value)
            ppayee = value & ""
        End Set
    End Property

    WriteOnly Property total_amount_pass()
        Set(ByVal value)
            ptotal_amount = value & ""
        End Set
    End Property

    WriteOnly Property amount_in_words_pass()
        Set(ByVal value)
            pamount_in_words = value & ""
        End Set
    End Property

    WriteOnly Property explanation_pass()
        Set(ByVal value)
            pexplanation = value & ""
        End Set
    End Property

    WriteOnly Property idtran_pass()
        Set(ByVal value)
            pidtran = value & ""
        End Set
    End Property

    WriteOnly Property entered_by_pass()
        Set(ByVal value)
            pentered_by = value & ""
        End Set
    End Property

    ''' <summary>
    ''' The caller's detail grid: its lines are printed as the screen shows them.
    ''' </summary>
    WriteOnly Property dgvTrandet_pass() As DataGridView
        Set(ByVal value As DataGridView)
            pdgvTrandet = value
        End Set
    End Property

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub RefreshReport()
        Try
            Cursor = Cursors.WaitCursor
            Application.DoEvents()
            ' Clearing the viewer first makes each refresh load the report and its data from
            ' scratch on the reused form.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.DataSources.Clear()
            ReportViewer1.LocalReport.DisplayName = "Cash Disbursement - Cash"
            ReportViewer1.LocalReport.ReportPath = "C:\CUSTOM_PRINTING\ReportPrintingCustomCVCash.rdlc"

            Dim params As New List(Of ReportParameter)
            ' Ten parameters, each required to exist in the .rdlc under the same name, or
            ' SetParameters throws.
            params.Add(New ReportParameter("doc_num", pdoc_num))
            params.Add(New ReportParameter("doc_date", pdoc_date))
            params.Add(New ReportParameter("client_code", pclient_code))
            params.Add(New ReportParameter("account_name", paccount_name))
            params.Add(New ReportParameter("payee", ppayee))
            params.Add(New ReportParameter("total_amount", ptotal_amount))
            params.Add(New ReportParameter("amount_in_words", pamount_in_words))
            params.Add(New ReportParameter("explanation", pexplanation))
            params.Add(New ReportParameter("idtran", pidtran))
            params.Add(New ReportParameter("entered_by", pentered_by))
            Me.ReportViewer1.LocalReport.SetParameters(params)

            ' The dataset name "dsTranDet" must be the one the report definition expects.
            ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("dsTranDet", GetTranDetTable()))

            Me.ReportViewer1.SetDisplayMode(DisplayMode.PrintLayout)
            Me.ReportViewer1.ZoomMode = ZoomMode.Percent
            Application.DoEvents()
            ReportViewer1.RefreshReport()
        Catch ex As Exception
            ' Any failure, a query failure in GetTranDetTable included, is reported only by this
            ' message box.
            MsgBox(ex.Message)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' The document's lines: from the caller's grid when one was handed, else the saved lines of
    ''' the document (idtran).
    ''' </summary>
    Private Function GetTranDetTable() As DataTable
        Dim dt As New DataTable("TranDet")
        Dim cols() As String = {"client_code", "account_name", "gl4_code", "gl4_name", "debit", "credit"}
        For Each c As String In cols
            dt.Columns.Add(c)
        Next

        ' The grid takes priority even when idtran is also set; a grid with no real rows yields an
        ' empty table and no query.
        If pdgvTrandet IsNot Nothing Then
            For Each r As DataGridViewRow In pdgvTrandet.Rows
                ' For example, two entered lines plus the blank entry row yield two table rows.
                If r.IsNewRow Then Continue For
                Dim nr As DataRow = dt.NewRow
                For Each c As String In cols
                    ' Matched by column Name; fields whose column is absent from the grid stay
                    ' null, and empty cells become "".
                    If pdgvTrandet.Columns.Contains(c) Then nr(c) = r.Cells(c).Value & ""
                Next
                dt.Rows.Add(nr)
            Next
            Return dt
        End If

        ' An empty id with no grid returns the column-only table, so the report shows no lines
        ' rather than failing.
        If pidtran = "" Then Return dt

        Dim mycmd As New MySqlCommand
        Dim myAdapter As New MySqlDataAdapter
        mycmd.Connection = myConn
        ' LEFT JOINs keep every saved line of the document even without a matching client or
        ' account row.
        mycmd.CommandText = "SELECT c.client_code, c.account_name, g.gl4_code, g.gl4_name, td.debit, td.credit " & _
            "FROM trandet td LEFT JOIN client c ON td.idclient=c.idclient " & _
            "LEFT JOIN gl4 g ON td.idgl4=g.idgl4 " & _
            "WHERE td.idtran=@idtran ORDER BY td.idtrandet"
        mycmd.Parameters.AddWithValue("@idtran", pidtran)
        myAdapter.SelectCommand = mycmd
        ' Fill puts the result into the existing columns by name, opening and closing the
        ' connection when it is closed.
        myAdapter.Fill(dt)
        Return dt
    End Function

    Private Sub ButtonRefresh_Click(sender As Object, e As EventArgs) Handles ButtonRefresh.Click
        Call RefreshReport()
    End Sub

    Private Sub ButtonPrint_Click(sender As Object, e As EventArgs) Handles ButtonPrint.Click
        ' This prints whatever the viewer last rendered.
        If Me.ReportViewer1.PrintDialog() = DialogResult.OK Then
            ' A cancelled print dialog keeps the form open; OK closes a modal form and tells the
            ' caller the print went through.
            Me.DialogResult = DialogResult.OK
        End If
    End Sub

    ' The form is kept by its caller and shown again for each document, so the report is built
    ' each time it becomes visible.
    Private Sub frmPrintingCustomCVCash_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            Call RefreshReport()
            ButtonPrint.Focus()
        End If
    End Sub

End Class
