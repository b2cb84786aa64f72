' Loads per-project account lists into two parallel sets of ten combo boxes, the GRF set and the
' Net set, and lets the user clear each box's choice separately. For slot i (0 to 9),
' project_name_array(i) decides whether the slot is used, and project_id_array(i) gives the
' project whose gl4 rows are read. Both fill routines reuse the shared command myCommand,
' replacing its text and parameters before each slot, and run it through one data adapter per
' call. Each box is bound to its own DataTable, shows gl_name and returns idgl4 as SelectedValue,
' which the clear handlers then reset.
Imports MySql.Data.MySqlClient

Partial Public Class frmGRFSetup
    Inherits System.Windows.Forms.Form

    Private Sub Fill_GRF_Box()
        ' Each box gets its own table. Binding two combo boxes on one form to the same DataTable
        ' would make them share one position, so choosing an account in one box would move the
        ' other.
        Dim dt1 As New DataTable
        Dim dt2 As New DataTable
        Dim dt3 As New DataTable
        Dim dt4 As New DataTable
        Dim dt5 As New DataTable
        Dim dt6 As New DataTable
        Dim dt7 As New DataTable
        Dim dt8 As New DataTable
        Dim dt9 As New DataTable
        Dim dt10 As New DataTable

        ' The one adapter is reused for every slot. Its SelectCommand is pointed at myCommand
        ' again before each Fill, and the adapter is disposed in Finally.
        Dim dta As New MySqlDataAdapter
        ' A failure in any slot jumps straight to the Catch. Boxes filled before the failing slot
        ' keep their new lists, and all later slots are left untouched for this call.
        Try
            dt1.Clear()
            dt2.Clear()
            dt3.Clear()
            dt4.Clear()
            dt5.Clear()
            dt6.Clear()
            dt7.Clear()
            dt8.Clear()

            ' VB treats Nothing as equal to "", so a slot with no project name assigned is skipped
            ' just like one holding an empty string.
            If Not project_name_array(0) = "" Then
                ' gl_name is the text the user sees. If short_name is NULL or empty, it is
                ' gl4_name. Otherwise it is short_name followed by " --" and the code: short_name
                ' "Cash" with gl4_code "1010" gives "Cash --1010". Sorting on gl_name puts the
                ' list in alphabetical order of that display text.
                myCommand.CommandText = "SELECT idgl4, gl4_code, IF(short_name='' or isnull(short_name),gl4_name,concat(short_name,' --',gl4_code)) as gl_name FROM gl4 WHERE idproject=@idproject " & _
                "ORDER BY gl_name"
                ' myCommand is shared by every slot and by Fill_NET_Box, so the previous slot's
                ' @idproject must be removed before a new one is added. Without this, the command
                ' would carry two parameters with the same name.
                myCommand.Parameters.Clear()
                myCommand.Parameters.AddWithValue("@idproject", project_id_array(0))
                ' When the command's connection is closed, DbDataAdapter.Fill opens it and closes
                ' it again. If it is already open, Fill leaves it open.
                dta.SelectCommand = myCommand
                dta.Fill(dt1)
                ' DataSource is assigned before DisplayMember and ValueMember, so the box briefly
                ' binds with default members before the column names are applied.
                ComboBoxGRF1.DataSource = dt1
                ComboBoxGRF1.DisplayMember = "gl_name"
                ' After this, SelectedValue on the box returns the idgl4 of the chosen row rather
                ' than its text. The clear handlers below rely on this.
                ComboBoxGRF1.ValueMember = "idgl4"
                ' If the project has no gl4 rows, the list is empty and no first row is selected.
                ' The remaining slots are still filled.
                If dt1.Rows.Count > 0 Then ComboBoxGRF1.SelectedIndex = 0
            End If
            ' Slot 1 uses index 1 of both arrays and fills ComboBoxGRF2. Each later block moves
            ' the index, table and box number up by one.
            If Not project_name_array(1) = "" Then
                myCommand.CommandText = "SELECT idgl4, gl4_code, IF(short_name='' or isnull(short_name),gl4_name,concat(short_name,' --',gl4_code)) as gl_name FROM gl4 WHERE idproject=@idproject " & _
                "ORDER BY gl_name"
                myCommand.Parameters.Clear()
                myCommand.Parameters.AddWithValue("@idproject", project_id_array(1))
                dta.SelectCommand = myCommand
                dta.Fill(dt2)
                ComboBoxGRF2.DataSource = dt2
                ComboBoxGRF2.DisplayMember = "gl_name"
                ComboBoxGRF2.ValueMember = "idgl4"
                If dt2.Rows.Count > 0 Then ComboBoxGRF2.SelectedIndex = 0
            End If
            ' Slot 2 writes to ComboBoxGRF3. The name check, the id used and the box must all
            ' refer to the same slot index.
            If Not project_name_array(2) = "" Then
                myCommand.CommandText = "SELECT idgl4, gl4_code, IF(short_name='' or isnull(short_name),gl4_name,concat(short_name,' --',gl4_code)) as gl_name FROM gl4 WHERE idproject=@idproject " & _
                "ORDER BY gl_name"
                myCommand.Parameters.Clear()
                myCommand.Parameters.AddWithValue("@idproject", project_id_array(2))
                dta.SelectCommand = myCommand
                dta.Fill(dt3)
                ComboBoxGRF3.DataSource = dt3
                ComboBoxGRF3.DisplayMember = "gl_name"
                ComboBoxGRF3.ValueMember = "idgl4"
                If dt3.Rows.Count > 0 Then ComboBoxGRF3.SelectedIndex = 0
            End If
            If Not project_name_array(3) = "" Then
                myCommand.CommandText = "SELECT idgl4, gl4_code, IF(short_name='' or isnull(short_name),gl4_name,concat(short_name,' --',gl4_code)) as gl_name FROM gl4 WHERE idproject=@idproject " & _
                "ORDER BY gl_name"
                myCommand.Parameters.Clear()
                myCommand.Parameters.AddWithValue("@idproject", project_id_array(3))
                dta.SelectCommand = myCommand
                dta.Fill(dt4)
                ComboBoxGRF4.DataSource = dt4
                ComboBoxGRF4.DisplayMember = "gl_name"
                ComboBoxGRF4.ValueMember = "idgl4"
                If dt4.Rows.Count > 0 Then ComboBoxGRF4.SelectedIndex = 0
            End If
            ' Slot 4 fills ComboBoxGRF5 from project_id_array(4). The query text is the same as in
            ' every other slot.
            If Not project_name_array(4) = "" Then
                myCommand.CommandText = "SELECT idgl4, gl4_code, IF(short_name='' or isnull(short_name),gl4_name,concat(short_name,' --',gl4_code)) as gl_name FROM gl4 WHERE idproject=@idproject " & _
                "ORDER BY gl_name"
                myCommand.Parameters.Clear()
                myCommand.Parameters.AddWithValue("@idproject", project_id_array(4))
                dta.SelectCommand = myCommand
                dta.Fill(dt5)
                ComboBoxGRF5.DataSource = dt5
                ComboBoxGRF5.DisplayMember = "gl_name"
                ComboBoxGRF5.ValueMember = "idgl4"
                If dt5.Rows.Count > 0 Then ComboBoxGRF5.SelectedIndex = 0
            End If
            If Not project_name_array(5) = "" Then
                myCommand.CommandText = "SELECT idgl4, gl4_code, IF(short_name='' or isnull(short_name),gl4_name,concat(short_name,' --',gl4_code)) as gl_name FROM gl4 WHERE idproject=@idproject " & _
                "ORDER BY gl_name"
                myCommand.Parameters.Clear()
                myCommand.Parameters.AddWithValue("@idproject", project_id_array(5))
                dta.SelectCommand = myCommand
                dta.Fill(dt6)
                ComboBoxGRF6.DataSource = dt6
                ComboBoxGRF6.DisplayMember = "gl_name"
                ComboBoxGRF6.ValueMember = "idgl4"
                If dt6.Rows.Count > 0 Then ComboBoxGRF6.SelectedIndex = 0
            End If
            If Not project_name_array(6) = "" Then
                myCommand.CommandText = "SELECT idgl4, gl4_code, IF(short_name='' or isnull(short_name),gl4_name,concat(short_name,' --',gl4_code)) as gl_name FROM gl4 WHERE idproject=@idproject " & _
                "ORDER BY gl_name"
                myCommand.Parameters.Clear()
                myCommand.Parameters.AddWithValue("@idproject", project_id_array(6))
                dta.SelectCommand = myCommand
                dta.Fill(dt7)
                ComboBoxGRF7.DataSource = dt7
                ComboBoxGRF7.DisplayMember = "gl_name"
                ComboBoxGRF7.ValueMember = "idgl4"
                If dt7.Rows.Count > 0 Then ComboBoxGRF7.SelectedIndex = 0
            End If
            If Not project_name_array(7) = "" Then
                myCommand.CommandText = "SELECT idgl4, gl4_code, IF(short_name='' or isnull(short_name),gl4_name,concat(short_name,' --',gl4_code)) as gl_name FROM gl4 WHERE idproject=@idproject " & _
                "ORDER BY gl_name"
                myCommand.Parameters.Clear()
                myCommand.Parameters.AddWithValue("@idproject", project_id_array(7))
                dta.SelectCommand = myCommand
                dta.Fill(dt8)
                ComboBoxGRF8.DataSource = dt8
                ComboBoxGRF8.DisplayMember = "gl_name"
                ComboBoxGRF8.ValueMember = "idgl4"
                If dt8.Rows.Count > 0 Then ComboBoxGRF8.SelectedIndex = 0
            End If
            ' Slot 8 fills ComboBoxGRF9 using dt9.
            If Not project_name_array(8) = "" Then
                myCommand.CommandText = "SELECT idgl4, gl4_code, IF(short_name='' or isnull(short_name),gl4_name,concat(short_name,' --',gl4_code)) as gl_name FROM gl4 WHERE idproject=@idproject " & _
                "ORDER BY gl_name"
                myCommand.Parameters.Clear()
                myCommand.Parameters.AddWithValue("@idproject", project_id_array(8))
                dta.SelectCommand = myCommand
                dta.Fill(dt9)
                ComboBoxGRF9.DataSource = dt9
                ComboBoxGRF9.DisplayMember = "gl_name"
                ComboBoxGRF9.ValueMember = "idgl4"
                If dt9.Rows.Count > 0 Then ComboBoxGRF9.SelectedIndex = 0
            End If
            ' The last slot, index 9, fills ComboBoxGRF10. Both project arrays must have at least
            ' ten elements, or reading index 9 throws and the Catch reports it.
            If Not project_name_array(9) = "" Then
                myCommand.CommandText = "SELECT idgl4, gl4_code, IF(short_name='' or isnull(short_name),gl4_name,concat(short_name,' --',gl4_code)) as gl_name FROM gl4 WHERE idproject=@idproject " & _
                "ORDER BY gl_name"
                myCommand.Parameters.Clear()
                myCommand.Parameters.AddWithValue("@idproject", project_id_array(9))
                dta.SelectCommand = myCommand
                dta.Fill(dt10)
                ComboBoxGRF10.DataSource = dt10
                ComboBoxGRF10.DisplayMember = "gl_name"
                ComboBoxGRF10.ValueMember = "idgl4"
                If dt10.Rows.Count > 0 Then ComboBoxGRF10.SelectedIndex = 0
            End If
        Catch ex As Exception
            ' The exception message is shown to the user and is not rethrown, so the caller
            ' continues as if the fill had finished.
            MsgBox(ex.Message)
        Finally
            ' Only the adapter is disposed. myCommand outlives this call because Fill_NET_Box and
            ' other code reuse it.
            dta.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Fills ComboBoxNet1 to ComboBoxNet10 with the same per-slot query, the same project arrays
    ''' and the same skipping rule as Fill_GRF_Box. The Net boxes therefore offer the same accounts
    ''' as the GRF boxes in each slot. New tables are used so that a Net choice stays independent of
    ''' the matching GRF choice.
    ''' </summary>
    Private Sub Fill_NET_Box()
        ' These tables are separate from the ones in Fill_GRF_Box. Sharing them would link each
        ' Net box's position to its GRF partner.
        Dim dt1 As New DataTable
        Dim dt2 As New DataTable
        Dim dt3 As New DataTable
        Dim dt4 As New DataTable
        Dim dt5 As New DataTable
        Dim dt6 As New DataTable
        Dim dt7 As New DataTable
        Dim dt8 As New DataTable
        Dim dt9 As New DataTable
        Dim dt10 As New DataTable

        ' This adapter is local to this call and is disposed in Finally, just as in Fill_GRF_Box.
        Dim dta As New MySqlDataAdapter
        ' As in the GRF fill, an exception in one slot stops every later slot in this call.
        Try
            dt1.Clear()
            dt2.Clear()
            dt3.Clear()
            dt4.Clear()
            dt5.Clear()
            dt6.Clear()
            dt7.Clear()
            dt8.Clear()

            ' Slot 0 checks project_name_array(0) but queries project_id_array(0). The two arrays
            ' must stay aligned by index.
            If Not project_name_array(0) = "" Then
                myCommand.CommandText = "SELECT idgl4, gl4_code, IF(short_name='' or isnull(short_name),gl4_name,concat(short_name,' --',gl4_code)) as gl_name FROM gl4 WHERE idproject=@idproject " & _
                "ORDER BY gl_name"
                ' The parameter list is cleared here too, because myCommand may still hold the
                ' @idproject from the last GRF slot.
                myCommand.Parameters.Clear()
                myCommand.Parameters.AddWithValue("@idproject", project_id_array(0))
                dta.SelectCommand = myCommand
                dta.Fill(dt1)
                ' Binding to dt1 replaces whatever list ComboBoxNet1 had before. Boxes for skipped
                ' slots are not reset.
                ComboBoxNet1.DataSource = dt1
                ComboBoxNet1.DisplayMember = "gl_name"
                ' SelectedValue on each Net box yields the account's idgl4.
                ComboBoxNet1.ValueMember = "idgl4"
                ' An empty account list leaves no selection, and the later slots are still filled.
                If dt1.Rows.Count > 0 Then ComboBoxNet1.SelectedIndex = 0
            End If
            ' Slot 1 feeds ComboBoxNet2. Each following block shifts the index, the table and the
            ' box number by one.
            If Not project_name_array(1) = "" Then
                myCommand.CommandText = "SELECT idgl4, gl4_code, IF(short_name='' or isnull(short_name),gl4_name,concat(short_name,' --',gl4_code)) as gl_name FROM gl4 WHERE idproject=@idproject " & _
                "ORDER BY gl_name"
                myCommand.Parameters.Clear()
                myCommand.Parameters.AddWithValue("@idproject", project_id_array(1))
                dta.SelectCommand = myCommand
                dta.Fill(dt2)
                ComboBoxNet2.DataSource = dt2
                ComboBoxNet2.DisplayMember = "gl_name"
                ComboBoxNet2.ValueMember = "idgl4"
                If dt2.Rows.Count > 0 Then ComboBoxNet2.SelectedIndex = 0
            End If
            If Not project_name_array(2) = "" Then
                myCommand.CommandText = "SELECT idgl4, gl4_code, IF(short_name='' or isnull(short_name),gl4_name,concat(short_name,' --',gl4_code)) as gl_name FROM gl4 WHERE idproject=@idproject " & _
                "ORDER BY gl_name"
                myCommand.Parameters.Clear()
                myCommand.Parameters.AddWithValue("@idproject", project_id_array(2))
                dta.SelectCommand = myCommand
                dta.Fill(dt3)
                ComboBoxNet3.DataSource = dt3
                ComboBoxNet3.DisplayMember = "gl_name"
                ComboBoxNet3.ValueMember = "idgl4"
                If dt3.Rows.Count > 0 Then ComboBoxNet3.SelectedIndex = 0
            End If
            If Not project_name_array(3) = "" Then
                myCommand.CommandText = "SELECT idgl4, gl4_code, IF(short_name='' or isnull(short_name),gl4_name,concat(short_name,' --',gl4_code)) as gl_name FROM gl4 WHERE idproject=@idproject " & _
                "ORDER BY gl_name"
                myCommand.Parameters.Clear()
                myCommand.Parameters.AddWithValue("@idproject", project_id_array(3))
                dta.SelectCommand = myCommand
                dta.Fill(dt4)
                ComboBoxNet4.DataSource = dt4
                ComboBoxNet4.DisplayMember = "gl_name"
                ComboBoxNet4.ValueMember = "idgl4"
                If dt4.Rows.Count > 0 Then ComboBoxNet4.SelectedIndex = 0
            End If
            If Not project_name_array(4) = "" Then
                myCommand.CommandText = "SELECT idgl4, gl4_code, IF(short_name='' or isnull(short_name),gl4_name,concat(short_name,' --',gl4_code)) as gl_name FROM gl4 WHERE idproject=@idproject " & _
                "ORDER BY gl_name"
                myCommand.Parameters.Clear()
                myCommand.Parameters.AddWithValue("@idproject", project_id_array(4))
                dta.SelectCommand = myCommand
                dta.Fill(dt5)
                ComboBoxNet5.DataSource = dt5
                ComboBoxNet5.DisplayMember = "gl_name"
                ComboBoxNet5.ValueMember = "idgl4"
                If dt5.Rows.Count > 0 Then ComboBoxNet5.SelectedIndex = 0
            End If
            ' Slot 5 fills ComboBoxNet6 from project_id_array(5).
            If Not project_name_array(5) = "" Then
                myCommand.CommandText = "SELECT idgl4, gl4_code, IF(short_name='' or isnull(short_name),gl4_name,concat(short_name,' --',gl4_code)) as gl_name FROM gl4 WHERE idproject=@idproject " & _
                "ORDER BY gl_name"
                myCommand.Parameters.Clear()
                myCommand.Parameters.AddWithValue("@idproject", project_id_array(5))
                dta.SelectCommand = myCommand
                dta.Fill(dt6)
                ComboBoxNet6.DataSource = dt6
                ComboBoxNet6.DisplayMember = "gl_name"
                ComboBoxNet6.ValueMember = "idgl4"
                If dt6.Rows.Count > 0 Then ComboBoxNet6.SelectedIndex = 0
            End If
            If Not project_name_array(6) = "" Then
                myCommand.CommandText = "SELECT idgl4, gl4_code, IF(short_name='' or isnull(short_name),gl4_name,concat(short_name,' --',gl4_code)) as gl_name FROM gl4 WHERE idproject=@idproject " & _
                "ORDER BY gl_name"
                myCommand.Parameters.Clear()
                myCommand.Parameters.AddWithValue("@idproject", project_id_array(6))
                dta.SelectCommand = myCommand
                dta.Fill(dt7)
                ComboBoxNet7.DataSource = dt7
                ComboBoxNet7.DisplayMember = "gl_name"
                ComboBoxNet7.ValueMember = "idgl4"
                If dt7.Rows.Count > 0 Then ComboBoxNet7.SelectedIndex = 0
            End If
            If Not project_name_array(7) = "" Then
                myCommand.CommandText = "SELECT idgl4, gl4_code, IF(short_name='' or isnull(short_name),gl4_name,concat(short_name,' --',gl4_code)) as gl_name FROM gl4 WHERE idproject=@idproject " & _
                "ORDER BY gl_name"
                myCommand.Parameters.Clear()
                myCommand.Parameters.AddWithValue("@idproject", project_id_array(7))
                dta.SelectCommand = myCommand
                dta.Fill(dt8)
                ComboBoxNet8.DataSource = dt8
                ComboBoxNet8.DisplayMember = "gl_name"
                ComboBoxNet8.ValueMember = "idgl4"
                If dt8.Rows.Count > 0 Then ComboBoxNet8.SelectedIndex = 0
            End If
            If Not project_name_array(8) = "" Then
                myCommand.CommandText = "SELECT idgl4, gl4_code, IF(short_name='' or isnull(short_name),gl4_name,concat(short_name,' --',gl4_code)) as gl_name FROM gl4 WHERE idproject=@idproject " & _
                "ORDER BY gl_name"
                myCommand.Parameters.Clear()
                myCommand.Parameters.AddWithValue("@idproject", project_id_array(8))
                dta.SelectCommand = myCommand
                dta.Fill(dt9)
                ComboBoxNet9.DataSource = dt9
                ComboBoxNet9.DisplayMember = "gl_name"
                ComboBoxNet9.ValueMember = "idgl4"
                If dt9.Rows.Count > 0 Then ComboBoxNet9.SelectedIndex = 0
            End If
            ' Slot 9 is the last one and fills ComboBoxNet10 from dt10.
            If Not project_name_array(9) = "" Then
                myCommand.CommandText = "SELECT idgl4, gl4_code, IF(short_name='' or isnull(short_name),gl4_name,concat(short_name,' --',gl4_code)) as gl_name FROM gl4 WHERE idproject=@idproject " & _
                "ORDER BY gl_name"
                myCommand.Parameters.Clear()
                myCommand.Parameters.AddWithValue("@idproject", project_id_array(9))
                dta.SelectCommand = myCommand
                dta.Fill(dt10)
                ComboBoxNet10.DataSource = dt10
                ComboBoxNet10.DisplayMember = "gl_name"
                ComboBoxNet10.ValueMember = "idgl4"
                If dt10.Rows.Count > 0 Then ComboBoxNet10.SelectedIndex = 0
            End If
        Catch ex As Exception
            ' The error is reported and swallowed, so the Net boxes filled before the failure stay
            ' bound.
            MsgBox(ex.Message)
        Finally
            ' The shared command is not disposed; only this call's adapter is.
            dta.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Sets SelectedValue to 0, which makes the bound list look for a row whose idgl4 equals 0. If
    ''' a row matches, it becomes selected. If none matches, the box is left with no selection. When
    ''' the slot was skipped and the box has no data source, the assignment has no bound list to
    ''' search.
    ''' </summary>
    Private Sub ButtonGRFClear1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGRFClear1.Click
        ComboBoxGRF1.SelectedValue = 0
    End Sub

    ''' <summary>
    ''' Works like the other GRF clear handlers, but only affects ComboBoxGRF2.
    ''' </summary>
    Private Sub ButtonGRFClear2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGRFClear2.Click
        ComboBoxGRF2.SelectedValue = 0
    End Sub

    Private Sub ButtonGRFClear3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGRFClear3.Click
        ComboBoxGRF3.SelectedValue = 0
    End Sub

    ''' <summary>
    ''' Affects only the fourth GRF box. The other GRF boxes and the matching Net box keep their
    ''' choices.
    ''' </summary>
    Private Sub ButtonGRFClear4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGRFClear4.Click
        ComboBoxGRF4.SelectedValue = 0
    End Sub

    Private Sub ButtonGRFClear5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGRFClear5.Click
        ComboBoxGRF5.SelectedValue = 0
    End Sub

    Private Sub ButtonGRFClear6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGRFClear6.Click
        ComboBoxGRF6.SelectedValue = 0
    End Sub

    Private Sub ButtonGRFClear7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGRFClear7.Click
        ComboBoxGRF7.SelectedValue = 0
    End Sub

    Private Sub ButtonGRFClear8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGRFClear8.Click
        ComboBoxGRF8.SelectedValue = 0
    End Sub

    Private Sub ButtonGRFClear9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGRFClear9.Click
        ComboBoxGRF9.SelectedValue = 0
    End Sub

    ''' <summary>
    ''' Clears the last GRF box in the same way, by searching for idgl4 0.
    ''' </summary>
    Private Sub ButtonGRFClear10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGRFClear10.Click
        ComboBoxGRF10.SelectedValue = 0
    End Sub

    ''' <summary>
    ''' Works like the GRF clear handlers but on the Net set. Clearing a Net box has no effect on
    ''' the GRF box for the same slot, because each box is bound to its own table.
    ''' </summary>
    Private Sub ButtonNetClear1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNetClear1.Click
        ComboBoxNet1.SelectedValue = 0
    End Sub

    ''' <summary>
    ''' Affects only ComboBoxNet2.
    ''' </summary>
    Private Sub ButtonNetClear2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNetClear2.Click
        ComboBoxNet2.SelectedValue = 0
    End Sub

    Private Sub ButtonNetClear3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNetClear3.Click
        ComboBoxNet3.SelectedValue = 0
    End Sub

    Private Sub ButtonNetClear4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNetClear4.Click
        ComboBoxNet4.SelectedValue = 0
    End Sub

    ''' <summary>
    ''' Affects only the fifth Net box.
    ''' </summary>
    Private Sub ButtonNetClear5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNetClear5.Click
        ComboBoxNet5.SelectedValue = 0
    End Sub

    Private Sub ButtonNetClear6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNetClear6.Click
        ComboBoxNet6.SelectedValue = 0
    End Sub

    Private Sub ButtonNetClear7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNetClear7.Click
        ComboBoxNet7.SelectedValue = 0
    End Sub

    Private Sub ButtonNetClear8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNetClear8.Click
        ComboBoxNet8.SelectedValue = 0
    End Sub

    Private Sub ButtonNetClear9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNetClear9.Click
        ComboBoxNet9.SelectedValue = 0
    End Sub

    ''' <summary>
    ''' The last Net box is cleared with the same value 0, so this also depends on whether any idgl4
    ''' equals 0.
    ''' </summary>
    Private Sub ButtonNetClear10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNetClear10.Click
        ComboBoxNet10.SelectedValue = 0
    End Sub

End Class
