Imports System.Threading

<Assembly: CollectionBehavior(CollectionBehavior.CollectionPerAssembly)>
<Assembly: AssemblyFixture(GetType(ProgramHost))>

''' <summary>
''' Starts the program once, as its own start does (My.MyApplication: splash, then FormMain), on a
''' UI thread shared by every test, and runs test steps on that thread.
''' </summary>
Public NotInheritable Class ProgramHost
    Implements IDisposable

    Private Shared uiThread As Thread
    Private Shared uiForm As Form
    Private Shared hostRoot As String

    ''' <summary>Whether FormPaths was open over the main window right after the start.</summary>
    Public Shared FormPathsShownAtStart As Boolean

    ''' <summary>The folder the program runs from (Application.StartupPath).</summary>
    Public Shared ReadOnly Property StartupPath As String
        Get
            Return Application.StartupPath
        End Get
    End Property

    ''' <summary>Starts as a new user: no folder files in data\, no licence key.</summary>
    Public Shared Sub Start()
        If uiThread IsNot Nothing Then Exit Sub
        Dim dataFolder As String = Path.Combine(StartupPath, "data")
        If Directory.Exists(dataFolder) Then Directory.Delete(dataFolder, True)
        ' Mono starts its timer thread on the first timer. xunit's runner makes its first one (Task.Delay)
        ' as the process ends, and if that falls during Mono's shutdown, Mono aborts (exit 134). Start it now.
        Call New System.Threading.Timer(Sub(state) Return, Nothing, Timeout.Infinite, Timeout.Infinite).Dispose()
        uiThread = New Thread(Sub() Call New Global.Ralvolia.My.MyApplication().Run(New String() {}))
        uiThread.SetApartmentState(ApartmentState.STA)
        uiThread.IsBackground = True
        uiThread.Start()
        Dim deadline As Date = Now.AddSeconds(60)
        Do While uiForm Is Nothing AndAlso Now < deadline
            Thread.Sleep(100)
            uiForm = OpenForms().FirstOrDefault(Function(f) TypeOf f Is Global.Ralvolia.FormMain AndAlso f.IsHandleCreated AndAlso f.Visible)
        Loop
        If uiForm Is Nothing Then Throw New TimeoutException("FormMain did not show")
        ' Load and Shown have run when these two calls come back.
        uiForm.Invoke(New Action(Sub() Application.DoEvents()))
        uiForm.Invoke(New Action(Sub() Application.DoEvents()))
        deadline = Now.AddSeconds(10)
        Do Until FormPathsShownAtStart OrElse Now > deadline
            FormPathsShownAtStart = OnUi(Function() Global.Ralvolia.My.MyProject.Forms.FormPaths.Visible)
            Thread.Sleep(100)
        Loop
    End Sub

    ''' <summary>After the last test: the program ends as when its last window closes.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If uiForm Is Nothing Then Exit Sub
        uiForm.BeginInvoke(New Action(Sub() Application.Exit()))
        uiThread.Join(10000)
    End Sub

    Public Shared Function OpenForms() As List(Of Form)
        Return Application.OpenForms.Cast(Of Form)().ToList()
    End Function

    ''' <summary>Runs a step on the UI thread.</summary>
    Public Shared Sub OnUi(ByVal action As Action)
        Start()
        uiForm.Invoke(action)
    End Sub

    Public Shared Function OnUi(Of T)(ByVal func As Func(Of T)) As T
        Start()
        Return CType(uiForm.Invoke(func), T)
    End Function

    ''' <summary>The program's default FormMain instance; call on the UI thread.</summary>
    Public Shared ReadOnly Property Main As Global.Ralvolia.FormMain
        Get
            Return Global.Ralvolia.My.MyProject.Forms.FormMain
        End Get
    End Property

    ''' <summary>
    ''' Runs a step that opens modal windows (message boxes, file dialogs) and answers each one as
    ''' a user would, with answer(window), until the step returns. Returns the windows' texts.
    ''' </summary>
    Public Shared Function AnswerDialogs(ByVal stepAction As Action, ByVal answer As Action(Of Form)) As List(Of String)
        Dim seen As New List(Of String)
        OnUi(Sub()
                 Dim before As List(Of Form) = OpenForms()
                 Dim timer As New System.Windows.Forms.Timer With {.Interval = 200}
                 AddHandler timer.Tick, Sub()
                                            For Each f As Form In OpenForms()
                                                If Not before.Contains(f) AndAlso f.Modal AndAlso f.Visible Then
                                                    before.Add(f)
                                                    seen.Add(f.Text & ": " & MessageText(f) & String.Join(" ", AllControls(f).Select(Function(c) c.Text)))
                                                    answer(f)
                                                End If
                                            Next
                                        End Sub
                 timer.Start()
                 Try
                     stepAction()
                 Finally
                     timer.Stop()
                     timer.Dispose()
                 End Try
             End Sub)
        Return seen
    End Function

    ''' <summary>The text a message box shows (Mono draws it on the box, not in a control).</summary>
    Private Shared Function MessageText(ByVal dialog As Form) As String
        Dim field = dialog.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        Return If(field Is Nothing, "", CStr(field.GetValue(dialog)) & " ")
    End Function

    ''' <summary>Clicks the window's button that shows this text (OK, Open, Save, Yes...).</summary>
    Public Shared Sub Press(ByVal dialog As Form, ByVal buttonText As String)
        AllControls(dialog).OfType(Of Button)().First(Function(b) b.Text = buttonText).PerformClick()
    End Sub

    ''' <summary>Closes a message box with OK.</summary>
    Public Shared Sub PressOk(ByVal dialog As Form)
        Press(dialog, "OK")
    End Sub

    ''' <summary>In a file dialog: types the file name, then clicks Open or Save.</summary>
    Public Shared Sub TypeFileName(ByVal dialog As Form, ByVal fileName As String)
        AllControls(dialog).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = fileName
        AllControls(dialog).OfType(Of Button)().First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
    End Sub

    ''' <summary>
    ''' In Mono's folder dialog: opens My Computer, then the disk and each folder of the path in the
    ''' tree, selects the last one, then clicks OK.
    ''' </summary>
    Public Shared Sub ChooseFolder(ByVal dialog As Form, ByVal folder As String)
        Dim tree As TreeView = AllControls(dialog).OfType(Of TreeView)().First()
        Dim node As TreeNode = tree.Nodes.Cast(Of TreeNode)().Concat(tree.Nodes(0).Nodes.Cast(Of TreeNode)()).First(Function(n) n.Text = "My Computer")
        node.Expand()
        node = node.Nodes.Cast(Of TreeNode)().First(Function(n) CStr(n.Tag) = "/")
        For Each part As String In folder.Split("/"c).Where(Function(p) p <> "")
            node.Expand()
            node = node.Nodes.Cast(Of TreeNode)().First(Function(n) n.Text = part)
        Next
        tree.SelectedNode = node
        Press(dialog, "OK")
    End Sub

    Public Shared Function AllControls(ByVal parent As Control) As List(Of Control)
        Dim found As New List(Of Control)
        For Each child As Control In parent.Controls
            found.Add(child)
            found.AddRange(AllControls(child))
        Next
        Return found
    End Function

    ''' <summary>Raises a control's own MouseDown, Click and MouseUp, as a mouse click does.</summary>
    Public Shared Sub Click(ByVal target As Control, Optional ByVal button As MouseButtons = MouseButtons.Left)
        Dim args As New MouseEventArgs(button, 1, 1, 1, 0)
        Dim flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        GetType(Control).GetMethod("OnMouseDown", flags).Invoke(target, {args})
        GetType(Control).GetMethod("OnClick", flags).Invoke(target, {EventArgs.Empty})
        GetType(Control).GetMethod("OnMouseUp", flags).Invoke(target, {args})
    End Sub

    <Runtime.InteropServices.DllImport("libX11.so.6")>
    Private Shared Function XOpenDisplay(ByVal name As IntPtr) As IntPtr
    End Function
    <Runtime.InteropServices.DllImport("libX11.so.6")>
    Private Shared Function XCloseDisplay(ByVal display As IntPtr) As Integer
    End Function
    <Runtime.InteropServices.DllImport("libXtst.so.6")>
    Private Shared Function XTestFakeButtonEvent(ByVal display As IntPtr, ByVal button As UInteger, ByVal isPress As Boolean, ByVal delay As ULong) As Integer
    End Function

    ''' <summary>
    ''' A real left click of the mouse at a point of a window, given through the X server as a
    ''' user's hand gives it (a drag started on the press ends at the release); call on the UI thread.
    ''' </summary>
    Public Shared Sub ClickWithTheMouse(ByVal target As Control, ByVal point As Point)
        Cursor.Position = target.PointToScreen(point)
        Dim hand As New Thread(Sub()
                                   Dim display As IntPtr = XOpenDisplay(IntPtr.Zero)
                                   XTestFakeButtonEvent(display, 1, True, 0)
                                   XTestFakeButtonEvent(display, 1, False, 0)
                                   XCloseDisplay(display)
                               End Sub)
        hand.Start()
        Dim until As Date = Now.AddSeconds(1)
        Do While hand.IsAlive OrElse Now < until
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>Answers a folder dialog with the folder, a message box with OK.</summary>
    Public Shared Sub ChooseFolderOrPressOk(ByVal dialog As Form, ByVal folder As String)
        If AllControls(dialog).OfType(Of TreeView)().Any() Then ChooseFolder(dialog, folder) Else PressOk(dialog)
    End Sub

    ''' <summary>Raises one of a control's own events by its On method: "OnLeave", "OnScroll"...</summary>
    Public Shared Sub Raise(ByVal target As Control, ByVal onEvent As String)
        Dim flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        target.GetType().GetMethod(onEvent, flags, Nothing, {GetType(EventArgs)}, Nothing).Invoke(target, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' A new start of the main window (its Load and Shown), read by check before it closes again;
    ''' call on the UI thread.
    ''' </summary>
    Public Shared Function NewStart(Of T)(ByVal check As Func(Of Global.Ralvolia.FormMain, T)) As T
        Dim started As New Global.Ralvolia.FormMain()
        started.Show()
        Application.DoEvents()
        Try
            Return check(started)
        Finally
            started.Close()
        End Try
    End Function

    ''' <summary>
    ''' The host folders of this run, chosen once in FormPaths as a user does: each search button,
    ''' its folder picked in the folder dialog, then the close button. Returns their root.
    ''' </summary>
    Public Shared Function HostFolders() As String
        If hostRoot IsNot Nothing Then Return hostRoot
        Start()
        hostRoot = NewHostFolders()
        Dim paths = OnUi(Function() Global.Ralvolia.My.MyProject.Forms.FormPaths)
        OnUi(Sub() paths.Show())
        ChooseInFormPaths(paths.ButtonSearch_Package, Path.Combine(hostRoot, "OrganInstallationPackages"))
        ChooseInFormPaths(paths.ButtonSearch_Custom, Path.Combine(hostRoot, "CustomOrganDefinitions"))
        OnUi(Sub() paths.Button_closeForm2.PerformClick())
        Return hostRoot
    End Function

    ''' <summary>In FormPaths: clicks a search button and chooses the folder in its dialog.</summary>
    Public Shared Sub ChooseInFormPaths(ByVal button As Button, ByVal folder As String)
        AnswerDialogs(Sub() button.PerformClick(), Sub(d) ChooseFolder(d, folder))
    End Sub

    ''' <summary>
    ''' A new host folder tree: OrganInstallationPackages and CustomOrganDefinitions under a fresh
    ''' temp folder. Returns its root.
    ''' </summary>
    Public Shared Function NewHostFolders() As String
        Dim root As String = Path.Combine(Path.GetTempPath(), "ralvolia-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(root, "OrganInstallationPackages"))
        Directory.CreateDirectory(Path.Combine(root, "CustomOrganDefinitions"))
        Return root
    End Function

End Class
