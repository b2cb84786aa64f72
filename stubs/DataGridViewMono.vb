' A plain stand-in for how the .NET Framework's grid draws a cell whose font is taller than the row:
' .NET draws the text clipped to the cell, Mono draws no text at all when a whole line doesn't fit
' (the document-number pickers set a 12 pt font on rows of the default 22 px, and showed blank
' rows). Under Mono only, the grid's rows are made tall enough for the largest font its cells use.

Public Module DataGridViewMono

    ' Also read by the grid's date cell (ModuleCalendarCell) and combo box cell (DataGridViewComboBoxMono).
    Friend ReadOnly OnMono As Boolean = Type.GetType("Mono.Runtime") IsNot Nothing

    Public Sub FitRowsToCellFonts(ByVal dgv As System.Windows.Forms.DataGridView)
        If Not OnMono Then Return
        Dim tallest As Integer = 0
        For Each style As System.Windows.Forms.DataGridViewCellStyle In dgv.Columns.Cast(Of System.Windows.Forms.DataGridViewColumn)().Select(Function(c) c.DefaultCellStyle).Concat({dgv.DefaultCellStyle, dgv.RowsDefaultCellStyle, dgv.RowTemplate.DefaultCellStyle})
            If style IsNot Nothing AndAlso style.Font IsNot Nothing Then tallest = Math.Max(tallest, style.Font.Height)
        Next
        ' 5 px: the cell's borders and padding (a 19 px font line needs a 24 px row).
        If tallest + 5 > dgv.RowTemplate.Height Then dgv.RowTemplate.Height = tallest + 5
    End Sub

    ' .NET's check box cell changes only when it is the grid's current cell. Mono's changed the
    ' clicked one also when it was not current yet: a save run from CellEndEdit on the mouse-down
    ' let the click's mouse-up through before the grid moved to the clicked cell (Chart of
    ' Accounts' Debit), and the box showed unticked while its row kept the tick. Under Mono such a
    ' change is taken back, as .NET never makes it.
    Public Sub ChangeCurrentCheckBoxOnly(ByVal dgv As System.Windows.Forms.DataGridView)
        If Not OnMono Then Return
        AddHandler dgv.CellContentClick, Sub(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs)
                                             If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
                                             Dim cell As System.Windows.Forms.DataGridViewCheckBoxCell = TryCast(dgv(e.ColumnIndex, e.RowIndex), System.Windows.Forms.DataGridViewCheckBoxCell)
                                             If cell IsNot Nothing AndAlso cell IsNot dgv.CurrentCell Then
                                                 cell.EditingCellValueChanged = False
                                                 dgv.InvalidateCell(cell)
                                             End If
                                         End Sub
    End Sub

    ' .NET's grid raises no SelectionChanged when it is disposed; Mono's clears its selection first,
    ' so a screen's handler ran as its form closed, on grids already taken down (Account
    ' Verification - 3 refilled its disposed loan lines grid and showed "Index was out of range"
    ' twice). Under Mono a grid of a form being disposed drops its SelectionChanged handlers when
    ' its window goes, which is before the grid itself is disposed.
    Public Sub NoSelectionChangedOnDispose(ByVal dgv As System.Windows.Forms.DataGridView)
        If Not OnMono Then Return
        AddHandler dgv.HandleDestroyed, Sub(sender As Object, e As EventArgs)
                                            Dim form As System.Windows.Forms.Form = dgv.FindForm()
                                            If form Is Nothing OrElse Not form.Disposing Then Return
                                            Dim events As System.ComponentModel.EventHandlerList = CType(GetType(System.ComponentModel.Component).GetProperty("Events", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(dgv), System.ComponentModel.EventHandlerList)
                                            events(GetType(System.Windows.Forms.DataGridView).GetField("SelectionChangedEvent", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic).GetValue(Nothing)) = Nothing
                                        End Sub
    End Sub

End Module
