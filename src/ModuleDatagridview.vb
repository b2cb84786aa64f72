Imports MySql.Data.MySqlClient

''' <summary>
''' Look of the grids and text boxes that the transaction and loan forms share, and the text of
''' the error messages they show.
''' </summary>
Public Module ModuleDatagridview

    ' Kinds of grid that Set_DataGridview_Properties is called for; the value is the height
    ' step of the column headers used for that kind.
    Public Enum CtrlType
        TranDet = 9
        CoMaker_No_Rate = 10
        Amortization = 11
    End Enum

    Public ReadOnly gcHeaderFocusBackColor As Color = Color.SteelBlue
    Public ReadOnly gcHeaderFocusForeColor As Color = Color.White
    Public ReadOnly gcHeaderBackColor As Color = SystemColors.Control
    Public ReadOnly gcHeaderForeColor As Color = SystemColors.ControlText
    Public ReadOnly gcExplanationFocusBackColor As Color = Color.LightYellow

    ''' <summary>
    ''' The message of an exception as the forms show it; a database error also names its
    ''' MySQL error number.
    ''' </summary>
    Public Function ErrorMessage(ByVal ex As Exception) As String
        If ex Is Nothing Then Return ""
        If TypeOf ex Is MySqlException Then
            Return ErrorDisplay(ex.Message) & vbNewLine & "(MySQL error " & CType(ex, MySqlException).Number & ")"
        End If
        Return ErrorDisplay(ex.Message)
    End Function

    ''' <summary>
    ''' Common grid settings: rows are added and removed by the form's own buttons only, whole
    ''' rows are selected, headers get the given height step and visibility.
    ''' </summary>
    Public Sub Set_DataGridview_Properties(ByVal dgv As DataGridView, ByVal HeaderHeight As Integer,
                                           ByVal isColumnHeadersVisible As Boolean, ByVal isRowHeadersVisible As Boolean)
        With dgv
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToResizeRows = False
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.CellSelect
            .EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
            .ColumnHeadersVisible = isColumnHeadersVisible
            .RowHeadersVisible = isRowHeadersVisible
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            .ColumnHeadersHeight = 18 + HeaderHeight
            .EnableHeadersVisualStyles = False
            .ColumnHeadersDefaultCellStyle.BackColor = gcHeaderBackColor
            .ColumnHeadersDefaultCellStyle.ForeColor = gcHeaderForeColor
            .DefaultCellStyle.SelectionBackColor = gcSelectionBackColor
            .DefaultCellStyle.SelectionForeColor = Color.White
            .AlternatingRowsDefaultCellStyle.BackColor = Color.WhiteSmoke
            .BackgroundColor = SystemColors.Window
        End With
    End Sub

    ''' <summary>
    ''' Settings of the event lists (attendance, candidates, ballots): whole rows are selected.
    ''' </summary>
    Public Sub Set_DataGridview_Properties2(ByVal dgv As DataGridView, ByVal HeaderHeight As Integer,
                                            ByVal isColumnHeadersVisible As Boolean, ByVal isRowHeadersVisible As Boolean)
        Set_DataGridview_Properties(dgv, HeaderHeight, isColumnHeadersVisible, isRowHeadersVisible)
        dgv.SelectionMode = DataGridViewSelectionMode.FullRowSelect
    End Sub

    ''' <summary>
    ''' Settings of the amortization grids: computed by the form, so the user cannot sort or edit.
    ''' </summary>
    Public Sub Set_DataGridview_Properties3(ByVal dgv As DataGridView, ByVal HeaderHeight As Integer,
                                            ByVal isColumnHeadersVisible As Boolean, ByVal isRowHeadersVisible As Boolean)
        Set_DataGridview_Properties(dgv, HeaderHeight, isColumnHeadersVisible, isRowHeadersVisible)
        With dgv
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .ReadOnly = True
        End With
        For Each col As DataGridViewColumn In dgv.Columns
            col.SortMode = DataGridViewColumnSortMode.NotSortable
        Next
    End Sub

    ''' <summary>
    ''' Marks the grid that has the focus by colouring its column headers.
    ''' </summary>
    Public Sub ColumnHeaderColor_GotFocus(ByVal dgv As DataGridView)
        dgv.EnableHeadersVisualStyles = False
        dgv.ColumnHeadersDefaultCellStyle.BackColor = gcHeaderFocusBackColor
        dgv.ColumnHeadersDefaultCellStyle.ForeColor = gcHeaderFocusForeColor
    End Sub

    Public Sub ColumnHeaderColor_LostFocus(ByVal dgv As DataGridView)
        dgv.EnableHeadersVisualStyles = False
        dgv.ColumnHeadersDefaultCellStyle.BackColor = gcHeaderBackColor
        dgv.ColumnHeadersDefaultCellStyle.ForeColor = gcHeaderForeColor
    End Sub

    ''' <summary>
    ''' Marks the explanation box while it has the focus.
    ''' </summary>
    Public Sub ExplanationColor_GotFocus(ByVal txt As TextBox)
        txt.BackColor = gcExplanationFocusBackColor
    End Sub

    Public Sub ExplanationColor_LostFocus(ByVal txt As TextBox)
        txt.BackColor = SystemColors.Window
    End Sub

End Module
