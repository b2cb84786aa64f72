''' <summary>
''' Settings of the selection lists and setup grids: read-only, whole rows selected, no rows
''' added or deleted by the grid itself.
''' </summary>
Public Module ModuleDatagridview2

    Public Sub Set_DataGridview_Properties5(ByVal dgv As DataGridView)
        With dgv
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToResizeRows = False
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .RowHeadersVisible = False
            .EnableHeadersVisualStyles = False
            .ColumnHeadersDefaultCellStyle.BackColor = SystemColors.Control
            .DefaultCellStyle.SelectionBackColor = gcSelectionBackColor
            .DefaultCellStyle.SelectionForeColor = Color.White
            .AlternatingRowsDefaultCellStyle.BackColor = Color.WhiteSmoke
            .BackgroundColor = SystemColors.Window
        End With
    End Sub

End Module
