Imports MySql.Data.MySqlClient

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program's own forms as a user would: a background watcher answers the message
''' boxes the code shows (Yes/OK, text kept in Messages) and the dialogs a test registers.
''' </summary>
Public Module TestSupport
    Public ReadOnly Server As String = If(Environment.GetEnvironmentVariable("PRIRIBEX_DB_SERVER"), "127.0.0.1")
    Public Const RootPassword As String = "<root-password>"
    Public Messages As New List(Of String)
    Public MessageAnswer As DialogResult = DialogResult.Yes
    ''' <summary>False while a test answers the message boxes itself, with keys.</summary>
    Public AnswerMessages As Boolean = True
    Private ReadOnly handlers As New Dictionary(Of Type, Action(Of Form))
    Private watcher As Threading.Thread
    Private ReadOnly seen As New Dictionary(Of Form, DateTime)

    ''' <summary>The next time a form of type T is shown as a dialog, act on it (on its own thread).</summary>
    Public Sub OnDialog(Of T As Form)(ByVal act As Action(Of T))
        SyncLock handlers
            handlers(GetType(T)) = Sub(f) act(CType(f, T))
        End SyncLock
        StartWatcher()
    End Sub

    Public Sub StartWatcher()
        If watcher IsNot Nothing Then Return
        watcher = New Threading.Thread(AddressOf Watch) With {.IsBackground = True}
        watcher.Start()
    End Sub

    Private Sub Watch()
        Do
            Threading.Thread.Sleep(50)
            Dim forms As Form()
            Try
                forms = Application.OpenForms.Cast(Of Form)().ToArray()
            Catch
                Continue Do
            End Try
            For Each gone As Form In seen.Keys.Where(Function(k) Not k.Visible).ToList()
                seen.Remove(gone)
            Next
            For Each f As Form In forms
                If Not f.Visible OrElse Not f.IsHandleCreated Then Continue For
                Dim h As Action(Of Form) = Nothing
                If f.GetType().Name = "MessageBoxForm" Then
                    If "done".Equals(f.Tag) OrElse Not AnswerMessages Then Continue For
                    f.Tag = "done"
                    Dim box As Form = f
                    box.BeginInvoke(Sub()
                                        SyncLock Messages
                                            Messages.Add(box.Text & ": " & CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)?.GetValue(box)))
                                        End SyncLock
                                        box.DialogResult = MessageAnswer
                                        box.Close()
                                    End Sub)
                ElseIf f.Modal Then
                    ' A registered dialog is answered at once; any dialog still open 5 s after it was
                    ' first seen (unanswered, or its answer failed) is cancelled, so no test hangs.
                    If Not seen.ContainsKey(f) Then
                        seen(f) = DateTime.Now
                        SyncLock handlers
                            If handlers.TryGetValue(f.GetType(), h) Then handlers.Remove(f.GetType())
                        End SyncLock
                        If h IsNot Nothing Then
                            Dim dialog As Form = f
                            Dim answer As Action(Of Form) = h
                            dialog.BeginInvoke(Sub() AnswerWhenListed(dialog, answer))
                        End If
                    ElseIf (DateTime.Now - seen(f)).TotalSeconds > 5 Then
                        seen(f) = DateTime.MaxValue.AddDays(-1)
                        Dim dialog As Form = f
                        dialog.BeginInvoke(Sub()
                                               SyncLock Messages
                                                   Messages.Add("unanswered dialog: " & dialog.Text)
                                               End SyncLock
                                               dialog.DialogResult = DialogResult.Cancel
                                               dialog.Close()
                                           End Sub)
                    End If
                End If
            Next
        Loop
    End Sub

    ''' <summary>
    ''' A picker lists its data after a DoEvents (in its VisibleChanged or Shown), inside which the
    ''' answer could run before the list and wait for it in vain: the answer waits on a timer, up to
    ''' 1.5 s, until the dialog's grid (if it has one) is listed.
    ''' </summary>
    Private Sub AnswerWhenListed(ByVal dialog As Form, ByVal h As Action(Of Form))
        Dim grid As DataGridView = TryCast(dialog.GetType().GetProperty("DataGridView", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public)?.GetValue(dialog, Nothing), DataGridView)
        Dim started As DateTime = Now
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               If grid IsNot Nothing AndAlso grid.DataSource Is Nothing AndAlso (Now - started).TotalMilliseconds < 1500 Then Return
                               t.Stop()
                               Try
                                   h(dialog)
                               Catch ex As Exception
                                   SyncLock Messages
                                       Messages.Add("dialog answer failed: " & ex.Message)
                                   End SyncLock
                               End Try
                           End Sub
        t.Start()
    End Sub

    Public Sub Pump(ByVal ms As Integer)
        Dim t As DateTime = Now
        Do While (Now - t).TotalMilliseconds < ms
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>Waits (pumping messages, up to ms) until the grid has listed its data.</summary>
    Public Sub Listed(ByVal grid As DataGridView, Optional ByVal ms As Integer = 5000)
        For i As Integer = 1 To ms \ 50
            If grid.DataSource IsNot Nothing Then Exit Sub
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Next
    End Sub

    ''' <summary>
    ''' A picker dialog's grid once its list is filled (when the picker is shown). Mono on the virtual
    ''' display raises Shown late at times, or never: after 3 s (before the dialog watcher gives up on
    ''' the dialog at 5 s) it is raised as the window system would.
    ''' </summary>
    Public Function PickerList(ByVal d As Form) As DataGridView
        Dim grid As DataGridView = CType(Field(d, "DataGridView"), DataGridView)
        Listed(grid, 3000)
        If grid.DataSource Is Nothing Then
            GetType(Form).GetMethod("OnShown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(d, New Object() {EventArgs.Empty})
        End If
        Return grid
    End Function

    ''' <summary>Answers the next picker of type T: searches the text once the list is filled, then Select.</summary>
    Public Sub AnswerPicker(Of T As Form)(ByVal search As String)
        OnDialog(Of T)(Sub(d)
                           PickerList(d)
                           CType(Field(d, "TextBoxSearch"), TextBox).Text = search
                           CType(Field(d, "ButtonSelect"), Button).PerformClick()
                       End Sub)
    End Sub

    ''' <summary>
    ''' Opens a screen through its menu item, picks the last item of each named list, closes it and
    ''' opens it again: the values picked, and the values the lists show again (then closed).
    ''' </summary>
    Public Function PickedAndShownAgain(ByVal main As MDIParent1, ByVal item As String, ParamArray lists() As String) As String()
        Dim open = Function() As Form
                       Dim before As Form() = main.MdiChildren
                       CType(Field(main, item), ToolStripMenuItem).PerformClick()
                       Return main.MdiChildren.Except(before).Single()
                   End Function
        Dim f As Form = open()
        Dim shown = Function() item & ": " & String.Join(",", lists.Select(Function(n) CType(Field(f, n), ComboBox).SelectedValue))
        For Each n As String In lists
            Dim box As ComboBox = CType(Field(f, n), ComboBox)
            box.SelectedIndex = box.Items.Count - 1
        Next
        Dim picked As String = shown()
        f.Close()
        f = open()
        Dim again As String = shown()
        f.Close()
        Return {picked, again}
    End Function

    ''' <summary>Closes every screen open in the main window.</summary>
    Public Sub CloseChildren(ByVal main As MDIParent1)
        For Each child As Form In main.MdiChildren
            child.Close()
        Next
    End Sub

    Public Function MessagesText() As String
        SyncLock Messages
            Return String.Join(vbLf, Messages)
        End SyncLock
    End Function

    ''' <summary>Logs in through frmLogin's own OK button and returns the dialog's result.</summary>
    Public Function LoginAs(ByVal user As String, ByVal password As String) As DialogResult
        StartWatcher()
        Using f As New frmLogin
            f.txtServer.Text = Server
            f.TextBoxPortNumber.Text = "3306"
            f.UsernameTextBox.Text = user
            f.PasswordTextBox.Text = password
            f.Show()
            f.OK.PerformClick()
            Return f.DialogResult
        End Using
    End Function

    Public Function RootQuery(ByVal sql As String) As DataTable
        Dim dt As New DataTable
        Using c As New MySqlConnection("server=" & Server & ";User Id=root;password=" & RootPassword)
            c.Open()
            Using a As New MySqlDataAdapter(sql, c)
                a.Fill(dt)
            End Using
        End Using
        Return dt
    End Function

    ''' <summary>A database made by the program's own root login, and admin logged in.</summary>
    Public Sub EnsureAdmin()
        If RootQuery("SHOW DATABASES LIKE 'pellebexdb'").Rows.Count = 0 Then
            LoginAs("root", RootPassword)
        End If
        If myConn.State <> ConnectionState.Open OrElse gsUserLogin <> "admin" Then
            myConn.Close()
            Assert.Equal(DialogResult.OK, LoginAs("admin", "admin"))
        End If
    End Sub

    ''' <summary>The project's system date (set by the administrator; today when none is set), read as the main window does at login.</summary>
    Public Sub EnsureSystemDate()
        If GetVariableValues("system_date") & "" = "" Then SetVariableValues("system_date", Format(Today, "yyyy-MM-dd"))
        Get_SystemDate()
    End Sub

    ''' <summary>The program's main window (My.Forms' instance), shown and logged in as admin.</summary>
    Public Function MainWindow() As MDIParent1
        EnsureAdmin()
        Dim main As MDIParent1 = PririBex.My.MyProject.Forms.MDIParent1
        If Not main.Visible Then
            myConn.Close()
            AnswerAdminLogin()
            main.Show()
        End If
        Return main
    End Function

    ''' <summary>Answers the next login window with admin/admin (or the login given), and the Free Trial box with Cancel.</summary>
    Public Sub AnswerAdminLogin(Optional ByVal user As String = "admin", Optional ByVal password As String = "admin")
        OnDialog(Of frmLogin)(Sub(f)
                                  f.txtServer.Text = Server
                                  f.UsernameTextBox.Text = user
                                  f.PasswordTextBox.Text = password
                                  f.OK.PerformClick()
                              End Sub)
        OnDialog(Of DialogFreeTrial)(Sub(d) d.Cancel_Button.PerformClick())
    End Sub

    ''' <summary>Runs SQL as the logged-in user and returns the first value.</summary>
    Public Function Scalar(ByVal sql As String, ParamArray args() As Object) As Object
        Using cmd As New MySqlCommand(sql, myConn)
            For i As Integer = 0 To args.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, args(i))
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Public Sub Exec(ByVal sql As String, ParamArray args() As Object)
        Using cmd As New MySqlCommand(sql, myConn)
            For i As Integer = 0 To args.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, args(i))
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>A text no earlier run has used, for codes and names a test makes.</summary>
    Public Function Unique(ByVal prefix As String) As String
        Return prefix & (DateTime.Now.Ticks Mod 100000000).ToString()
    End Function

    ''' <summary>A form's own field, or control (WithEvents controls are properties).</summary>
    Public Function Field(ByVal target As Object, ByVal name As String) As Object
        Const flags As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public
        Dim fi As Reflection.FieldInfo = target.GetType().GetField(name, flags)
        If fi IsNot Nothing Then Return fi.GetValue(target)
        Return target.GetType().GetProperty(name, flags).GetValue(target, Nothing)
    End Function

    Public Sub SetField(ByVal target As Object, ByVal name As String, ByVal value As Object)
        target.GetType().GetField(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).SetValue(target, value)
    End Sub

    Public Function CallPrivate(ByVal target As Object, ByVal name As String, ParamArray args() As Object) As Object
        Return target.GetType().GetMethod(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).Invoke(target, args)
    End Function

    ''' <summary>Calls a form's own (private) event handler by name, as its control would.</summary>
    Public Sub Raise(ByVal target As Object, ByVal handler As String, Optional ByVal e As EventArgs = Nothing)
        target.GetType().GetMethod(handler, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public) _
            .Invoke(target, New Object() {target, If(e, EventArgs.Empty)})
    End Sub

    ''' <summary>The user types a file name into the program's open-file dialog and presses Open
    ''' (Mono's own dialog: its name box and Open button).</summary>
    Public Sub OpenFile(ByVal dialog As FileDialog, ByVal path As String)
        Const flags As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        Dim open As Button = CType(GetType(FileDialog).GetField("openSaveButton", flags).GetValue(dialog), Button)
        Dim ticks As Integer = 0, clicks As Integer = 0
        Dim t As New Timer With {.Interval = 250}
        ' Once the dialog is shown the path is typed and Open pressed, again while the dialog stays
        ' open (a slow machine's folder listing may still be under way); a selected folder would take
        ' the click, so none is selected.
        AddHandler t.Tick, Sub()
                               ticks += 1
                               Dim shown As Boolean = open.FindForm() IsNot Nothing AndAlso open.FindForm().Visible
                               If (Not shown AndAlso clicks > 0) OrElse ticks > 40 Then
                                   t.Stop()
                               ElseIf shown Then
                                   clicks += 1
                                   CType(GetType(FileDialog).GetField("mwfFileView", flags).GetValue(dialog), ListView).SelectedItems.Clear()
                                   CType(GetType(FileDialog).GetField("fileNameComboBox", flags).GetValue(dialog), ComboBox).Text = path
                                   open.PerformClick()
                               End If
                           End Sub
        t.Start()
    End Sub
End Module
