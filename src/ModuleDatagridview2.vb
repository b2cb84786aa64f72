''' <summary>
''' Settings of the selection lists and setup grids: no rows added or deleted by the grid
''' itself; cells are selected one at a time (the screens ask which cell was double-clicked, and
''' switch to whole rows only for a multi-row delete).
''' </summary>
Public Module ModuleDatagridview2

    Public Sub Set_DataGridview_Properties5(ByVal dgv As DataGridView)
        With dgv
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToResizeRows = False
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
            .RowHeadersVisible = False
            .EnableHeadersVisualStyles = False
            .ColumnHeadersDefaultCellStyle.BackColor = SystemColors.Control
            .DefaultCellStyle.SelectionBackColor = gcSelectionBackColor
            .DefaultCellStyle.SelectionForeColor = Color.White
            .AlternatingRowsDefaultCellStyle.BackColor = Color.WhiteSmoke
            .BackgroundColor = SystemColors.Window
        End With
        FitRowsToCellFonts(dgv)
        ChangeCurrentCheckBoxOnly(dgv)
        NoSelectionChangedOnDispose(dgv)
    End Sub

End Module
