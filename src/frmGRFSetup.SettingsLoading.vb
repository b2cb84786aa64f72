' When the form is first shown, it fills its project fields and item lists, then restores ten GRF
' selections, ten NET selections and ten include checkboxes from numbered project variables read
' through GetVariableValues. Each combo box slot uses one pattern. Stored text is converted with
' CUInt and assigned as the box's SelectedValue. Missing or empty text is first written back as
' empty through SetVariableValues, and only if that save succeeds and the box has items is its
' value set to 0. The status bar shows a preparing message at the start and "Done." only when
' every step runs without an exception.
Partial Public Class frmGRFSetup
    Inherits System.Windows.Forms.Form

    ''' <summary> 
    ''' Populate controls after form displayed. 
    ''' </summary> 
    ''' <param name="sender">Source of the event.</param> 
    ''' <param name="e">Event data.</param> 
    Private Sub frmGRFSetup_Shown(sender As System.Object, e As System.EventArgs) Handles Me.Shown

        'display message
        ToolStripStatusLabel1.Text = "Preparing interface..."
        ' DoEvents lets the message loop repaint the status strip now, so "Preparing interface..."
        ' is visible while the fills and reads below run; without it the label would only repaint
        ' after the handler returns.
        Application.DoEvents()

        ' The four fills run before any variable is read, so the GRF and NET boxes already hold
        ' their item lists when SelectedValue is assigned further down.
        Fill_Project() 'get saved project
        Fill_Project_Name_Textbox() 'get project name
        Fill_GRF_Box() 'populate GRF combobox
        Fill_NET_Box() 'populate NET combobox

        'get output variables
        Dim tVar As String = Nothing
        tVar = Nothing
        tVar = GetVariableValues("report_consolidated_grf_1")
        ' In VB a String compared with Nothing is also equal to "", so a value saved as empty
        ' takes this branch too and is written again each time the form is shown. Only non-empty
        ' text reaches CUInt.
        If tVar = Nothing Then
            ' A failed save only shows a message box. The box then keeps whatever selection the
            ' fill left, and the handler carries on with the next variable rather than stopping.
            If SetVariableValues("report_consolidated_grf_1", "") = False Then
                MsgBox("Project variable save failed.")
            Else
                ' An empty box is left untouched. Otherwise 0 is passed as a value for the box to
                ' match against its items, not as a position in the list.
                If ComboBoxGRF1.Items.Count > 0 Then
                    ComboBoxGRF1.SelectedValue = 0
                End If
            End If

        Else
            ' CUInt throws on text that is not a number, such as "abc". That ends this handler
            ' before the later boxes, the checkboxes and the "Done." message are set. Numeric text
            ' is rounded with halves going to even, so "12.6" gives 13 and "12.5" gives 12.
            ComboBoxGRF1.SelectedValue = CUInt(tVar)
        End If
        tVar = Nothing
        ' The remaining GRF blocks repeat the first with keys and boxes numbered 2 to 10. Key
        ' report_consolidated_grf_N always pairs with ComboBoxGRFN, so renaming either side means
        ' changing both.
        tVar = GetVariableValues("report_consolidated_grf_2")
        If tVar = Nothing Then
            If SetVariableValues("report_consolidated_grf_2", "") = False Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxGRF2.Items.Count > 0 Then
                    ComboBoxGRF2.SelectedValue = 0
                End If
            End If

        Else
            ' A stored "7" becomes the unsigned value 7 to look up. Text such as "-1" or anything
            ' above 4294967295 is outside the UInteger range and throws an OverflowException, with
            ' the same early end as non-numeric text.
            ComboBoxGRF2.SelectedValue = CUInt(tVar)
        End If
        tVar = Nothing
        tVar = GetVariableValues("report_consolidated_grf_3")
        If tVar = Nothing Then
            If SetVariableValues("report_consolidated_grf_3", "") = False Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxGRF3.Items.Count > 0 Then
                    ComboBoxGRF3.SelectedValue = 0
                End If
            End If

        Else
            ComboBoxGRF3.SelectedValue = CUInt(tVar)
        End If
        tVar = Nothing
        tVar = GetVariableValues("report_consolidated_grf_4")
        If tVar = Nothing Then
            If SetVariableValues("report_consolidated_grf_4", "") = False Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxGRF4.Items.Count > 0 Then
                    ComboBoxGRF4.SelectedValue = 0
                End If
            End If

        Else
            ComboBoxGRF4.SelectedValue = CUInt(tVar)
        End If
        tVar = Nothing
        tVar = GetVariableValues("report_consolidated_grf_5")
        If tVar = Nothing Then
            If SetVariableValues("report_consolidated_grf_5", "") = False Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxGRF5.Items.Count > 0 Then
                    ComboBoxGRF5.SelectedValue = 0
                End If
            End If

        Else
            ComboBoxGRF5.SelectedValue = CUInt(tVar)
        End If
        tVar = Nothing
        ' Every block reads its own key independently, so one slot's empty or failed save does not
        ' affect the slots after it.
        tVar = GetVariableValues("report_consolidated_grf_6")
        If tVar = Nothing Then
            If SetVariableValues("report_consolidated_grf_6", "") = False Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxGRF6.Items.Count > 0 Then
                    ComboBoxGRF6.SelectedValue = 0
                End If
            End If

        Else
            ComboBoxGRF6.SelectedValue = CUInt(tVar)
        End If
        tVar = Nothing
        tVar = GetVariableValues("report_consolidated_grf_7")
        If tVar = Nothing Then
            If SetVariableValues("report_consolidated_grf_7", "") = False Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxGRF7.Items.Count > 0 Then
                    ComboBoxGRF7.SelectedValue = 0
                End If
            End If

        Else
            ComboBoxGRF7.SelectedValue = CUInt(tVar)
        End If
        tVar = Nothing
        tVar = GetVariableValues("report_consolidated_grf_8")
        If tVar = Nothing Then
            If SetVariableValues("report_consolidated_grf_8", "") = False Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxGRF8.Items.Count > 0 Then
                    ComboBoxGRF8.SelectedValue = 0
                End If
            End If

        Else
            ComboBoxGRF8.SelectedValue = CUInt(tVar)
        End If
        tVar = Nothing
        ' GetVariableValues and SetVariableValues are called once each per slot at most, so
        ' showing the form reads twenty list variables and can write up to twenty empty ones.
        tVar = GetVariableValues("report_consolidated_grf_9")
        If tVar = Nothing Then
            If SetVariableValues("report_consolidated_grf_9", "") = False Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxGRF9.Items.Count > 0 Then
                    ComboBoxGRF9.SelectedValue = 0
                End If
            End If

        Else
            ComboBoxGRF9.SelectedValue = CUInt(tVar)
        End If
        tVar = Nothing
        tVar = GetVariableValues("report_consolidated_grf_10")
        If tVar = Nothing Then
            If SetVariableValues("report_consolidated_grf_10", "") = False Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxGRF10.Items.Count > 0 Then
                    ComboBoxGRF10.SelectedValue = 0
                End If
            End If

        Else
            ComboBoxGRF10.SelectedValue = CUInt(tVar)
        End If
        ' The NET boxes follow the same rules as the GRF boxes above: an empty or missing value is
        ' saved as empty, and other text goes through CUInt.
        tVar = Nothing
        ' The first NET slot runs only after all ten GRF slots have succeeded. A conversion error
        ' in any GRF slot leaves every NET box as the fill left it.
        tVar = GetVariableValues("report_consolidated_net_1")
        If tVar = Nothing Then
            If SetVariableValues("report_consolidated_net_1", "") = False Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxNet1.Items.Count > 0 Then
                    ComboBoxNet1.SelectedValue = 0
                End If
            End If

        Else
            ' For example, a stored "3" selects the NET item whose value is 3, and "3.5" rounds to
            ' 4 before the lookup.
            ComboBoxNet1.SelectedValue = CUInt(tVar)
        End If
        tVar = Nothing
        tVar = GetVariableValues("report_consolidated_net_2")
        If tVar = Nothing Then
            If SetVariableValues("report_consolidated_net_2", "") = False Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxNet2.Items.Count > 0 Then
                    ComboBoxNet2.SelectedValue = 0
                End If
            End If

        Else
            ComboBoxNet2.SelectedValue = CUInt(tVar)
        End If
        tVar = Nothing
        tVar = GetVariableValues("report_consolidated_net_3")
        If tVar = Nothing Then
            If SetVariableValues("report_consolidated_net_3", "") = False Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxNet3.Items.Count > 0 Then
                    ComboBoxNet3.SelectedValue = 0
                End If
            End If

        Else
            ComboBoxNet3.SelectedValue = CUInt(tVar)
        End If
        tVar = Nothing
        tVar = GetVariableValues("report_consolidated_net_4")
        If tVar = Nothing Then
            If SetVariableValues("report_consolidated_net_4", "") = False Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxNet4.Items.Count > 0 Then
                    ComboBoxNet4.SelectedValue = 0
                End If
            End If

        Else
            ComboBoxNet4.SelectedValue = CUInt(tVar)
        End If
        tVar = Nothing
        ' The fifth to tenth NET slots keep the same key-to-box pairing by number as the GRF
        ' slots, each reading report_consolidated_net_N into ComboBoxNetN.
        tVar = GetVariableValues("report_consolidated_net_5")
        If tVar = Nothing Then
            If SetVariableValues("report_consolidated_net_5", "") = False Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxNet5.Items.Count > 0 Then
                    ComboBoxNet5.SelectedValue = 0
                End If
            End If

        Else
            ComboBoxNet5.SelectedValue = CUInt(tVar)
        End If
        tVar = Nothing
        tVar = GetVariableValues("report_consolidated_net_6")
        If tVar = Nothing Then
            If SetVariableValues("report_consolidated_net_6", "") = False Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxNet6.Items.Count > 0 Then
                    ComboBoxNet6.SelectedValue = 0
                End If
            End If

        Else
            ComboBoxNet6.SelectedValue = CUInt(tVar)
        End If
        tVar = Nothing
        tVar = GetVariableValues("report_consolidated_net_7")
        If tVar = Nothing Then
            If SetVariableValues("report_consolidated_net_7", "") = False Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxNet7.Items.Count > 0 Then
                    ComboBoxNet7.SelectedValue = 0
                End If
            End If

        Else
            ComboBoxNet7.SelectedValue = CUInt(tVar)
        End If
        tVar = Nothing
        tVar = GetVariableValues("report_consolidated_net_8")
        If tVar = Nothing Then
            If SetVariableValues("report_consolidated_net_8", "") = False Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxNet8.Items.Count > 0 Then
                    ComboBoxNet8.SelectedValue = 0
                End If
            End If

        Else
            ComboBoxNet8.SelectedValue = CUInt(tVar)
        End If
        tVar = Nothing
        tVar = GetVariableValues("report_consolidated_net_9")
        If tVar = Nothing Then
            If SetVariableValues("report_consolidated_net_9", "") = False Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxNet9.Items.Count > 0 Then
                    ComboBoxNet9.SelectedValue = 0
                End If
            End If

        Else
            ComboBoxNet9.SelectedValue = CUInt(tVar)
        End If
        tVar = Nothing
        tVar = GetVariableValues("report_consolidated_net_10")
        If tVar = Nothing Then
            If SetVariableValues("report_consolidated_net_10", "") = False Then
                MsgBox("Project variable save failed.")
            Else
                If ComboBoxNet10.Items.Count > 0 Then
                    ComboBoxNet10.SelectedValue = 0
                End If
            End If

        Else
            ' This is the last CUInt in the handler. Once it passes, the checkbox section below
            ' contains no conversion that can throw.
            ComboBoxNet10.SelectedValue = CUInt(tVar)
        End If

        ' Unlike the list variables, a missing include flag is never created here; the box is just
        ' left unchecked. Only the text 1, which the close stores for a ticked box, checks it.
        tVar = GetVariableValues("report_consolidated_included_1")
        ' The comparison is exact string equality, so stored text such as "01", " 1" or "True"
        ' leaves the box unchecked.
        If tVar = "1" Then
            CheckBox1.Checked = True
        Else
            ' Setting False explicitly means the checkbox state comes only from the stored value
            ' and not from how the box was set before the form was shown.
            CheckBox1.Checked = False
        End If
        tVar = GetVariableValues("report_consolidated_included_2")
        If tVar = "1" Then
            CheckBox2.Checked = True
        Else
            CheckBox2.Checked = False
        End If
        tVar = GetVariableValues("report_consolidated_included_3")
        If tVar = "1" Then
            CheckBox3.Checked = True
        Else
            CheckBox3.Checked = False
        End If
        tVar = GetVariableValues("report_consolidated_included_4")
        If tVar = "1" Then
            CheckBox4.Checked = True
        Else
            CheckBox4.Checked = False
        End If
        tVar = GetVariableValues("report_consolidated_included_5")
        If tVar = "1" Then
            CheckBox5.Checked = True
        Else
            CheckBox5.Checked = False
        End If
        tVar = GetVariableValues("report_consolidated_included_6")
        ' Each include flag is read on its own key, report_consolidated_included_N, which pairs by
        ' number with CheckBoxN.
        If tVar = "1" Then
            CheckBox6.Checked = True
        Else
            CheckBox6.Checked = False
        End If
        tVar = GetVariableValues("report_consolidated_included_7")
        If tVar = "1" Then
            CheckBox7.Checked = True
        Else
            CheckBox7.Checked = False
        End If
        tVar = GetVariableValues("report_consolidated_included_8")
        If tVar = "1" Then
            CheckBox8.Checked = True
        Else
            CheckBox8.Checked = False
        End If
        tVar = GetVariableValues("report_consolidated_included_9")
        If tVar = "1" Then
            CheckBox9.Checked = True
        Else
            CheckBox9.Checked = False
        End If
        tVar = GetVariableValues("report_consolidated_included_10")
        ' After this last flag the status text changes to "Done.", so that message appears only
        ' when every list conversion above succeeded.
        If tVar = "1" Then
            CheckBox10.Checked = True
        Else
            CheckBox10.Checked = False
        End If

        'display message
        ToolStripStatusLabel1.Text = "Done."

    End Sub


End Class
