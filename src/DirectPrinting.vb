' Windows form that prints a generated block of test text using page and font settings read from
' its controls, and also holds unit records in a MySQL data adapter, data set and binding source.
' The search box filters those records through the binding source. Deleting a record and the check
' made on closing both write changes back through the same adapter to the data set's first table.
' Keyboard shortcuts move focus to the search box or trigger the save button, and two buttons
' nudge a text box across the form.
Imports MySql.Data.MySqlClient

Public Class DirectPrinting

    Dim printer As New PCPrint

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private myAdapter As New MySqlDataAdapter
    Private myDataSet As New DataSet
    Private myBindingSource As New BindingSource
    ''' <summary>
    ''' Set on load from the user's add right for the purchase journal.
    ''' </summary>
    Private AddRight As Boolean = False

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Private Sub BasicForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close attempt; the close is never cancelled, whatever the user answers or
        ' whatever error is shown.
        CheckforChanges()
    End Sub


    Private Sub BasicForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Divide Then
            ToolStripTextBoxSearch.Focus()
        End If

        If e.KeyCode = Keys.Down Then
            If e.Modifiers = Keys.Control Then
            End If
        End If

        ' Ctrl+S goes through the save button's own click handler rather than saving directly.
        If e.KeyCode = Keys.S Then
            If e.Modifiers = Keys.Control Then
                ButtonSave.PerformClick()
            End If
        End If

        If e.KeyCode = Keys.N Then
            If e.Modifiers = Keys.Control Then
            End If
        End If

    End Sub

    Private Sub BasicForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        AddRight = GetAddRight(gsUserID, "TRANSACTION-PURCHASE JOURNAL")

        If gbAdminStatus = False Then
            If AddRight = False Then
            End If
        End If

    End Sub
    Private Sub BasicForm_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Try
            Application.DoEvents()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ToolStripButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonDelete.Click
        Try
            If gbAdminStatus = False Then
                Exit Sub
            End If

            ' DefaultButton2 makes No the default, so pressing Enter does not delete.
            If MsgBox("Do you want to DELETE this item?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, Text) = MsgBoxResult.Yes Then
                ' RemoveCurrent marks the row deleted in the data set, and Update then sends that
                ' deletion to the database.
                myBindingSource.RemoveCurrent()
                myBindingSource.EndEdit()
                myAdapter.Update(myDataSet.Tables(0))
                MsgBox("Delete successful.", MsgBoxStyle.Information, "Delete")
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ToolStripLabelSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripTextBoxSearch.TextChanged
        Dim key As String
        key = Trim(ToolStripTextBoxSearch.Text)
        ' The trimmed text is matched anywhere in either column; for example "kg" gives
        ' unit_description LIKE '%kg%' OR unit_abbrev LIKE '%kg%'.
        myBindingSource.Filter = "unit_description LIKE '%" & Trim(key) & "%' OR unit_abbrev LIKE '%" & Trim(key) & "%'"
    End Sub
    Private Sub CheckforChanges()
        Try
            ' Validate and EndEdit commit edits still pending in controls or the current row, so
            ' HasChanges can see them.
            Me.Validate()
            myBindingSource.EndEdit()
            If myDataSet.HasChanges Then
                If MsgBox("Your changes haven't been saved yet. Do you want to save them?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Text) = MsgBoxResult.Yes Then
                    myAdapter.Update(myDataSet.Tables(0))
                    MsgBox("Save successful.", MsgBoxStyle.Information, Text)
                End If
            End If
        Catch ex As Exception
            ' Checked in order, so a message containing both "Column" and "Duplicate" gets the
            ' empty-column text.
            If ex.Message Like "*Column*" Then
                MsgBox("Column(s) cannot be empty.", MsgBoxStyle.Exclamation, Text)
            ElseIf ex.Message Like "*Duplicate*" Then
                MsgBox("Duplicate entry. Try again.", MsgBoxStyle.Exclamation, Text)
            Else
                MsgBox(ex.Message)
            End If
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Try

            ' PaperSize and Margins take hundredths of an inch, and the decimal control values are
            ' converted to integers; the font size is in points.
            Dim pSize As New System.Drawing.Printing.PaperSize("Custom Paper Size", NumericUpDownWidth.Value, NumericUpDownHeight.Value)

            printer.DefaultPageSettings.PaperSize = pSize
            printer.DefaultPageSettings.Landscape = RadioButton2.Checked


            printer.DefaultPageSettings.Margins = New System.Drawing.Printing.Margins(NumericUpDownLeftMargin.Value, NumericUpDownRightMargin.Value, NumericUpDownTopMargin.Value, NumericUpDownBottomMargin.Value)

            printer.PrinterFont = New System.Drawing.Font(ComboBoxFontFamily.Text, NumericUpDownFontSize.Value)


            Dim itemData As String = ""
            For counter As Integer = 1 To 100

                ' Counter 7 yields "     7 AAA   BBB", with the number right-aligned in six
                ' characters and "AAA" padded to six.
                itemData = itemData & counter.ToString.PadLeft(6) & " " & "AAA".PadRight(6) & "BBB" & vbNewLine

            Next

            printer.TextToPrint = itemData

            printer.Print()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Each click moves the text box 10 pixels down; Button3 moves it 10 pixels right.
        TextBox2.Top = TextBox2.Top + 10
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        TextBox2.Left = TextBox2.Left + 10
    End Sub
End Class
