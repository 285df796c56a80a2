Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program once, as its own start does (My.MyApplication: splash, then FormMain), on a
''' UI thread shared by every test, and runs test steps on that thread.
''' </summary>
Public NotInheritable Class ProgramHost

    Private Shared uiThread As Thread
    Private Shared uiForm As Form

    ''' <summary>The folder the program runs from (Application.StartupPath).</summary>
    Public Shared ReadOnly Property StartupPath As String
        Get
            Return Path.GetDirectoryName(GetType(Global.Ralvolia.FormMain).Assembly.Location)
        End Get
    End Property

    ''' <summary>A new user: no folder files in data\, no licence key.</summary>
    Public Shared Sub Start()
        If uiThread IsNot Nothing Then Exit Sub
        Dim dataFolder As String = Path.Combine(StartupPath, "data")
        If Directory.Exists(dataFolder) Then Directory.Delete(dataFolder, True)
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
        ' Load and Shown run before these two calls come back.
        uiForm.Invoke(New Action(Sub() Application.DoEvents()))
        uiForm.Invoke(New Action(Sub() Application.DoEvents()))
    End Sub

    Public Shared Function OpenForms() As List(Of Form)
        SyncLock GetType(ProgramHost)
            Return Application.OpenForms.Cast(Of Form)().ToList()
        End SyncLock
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
                                                    seen.Add(f.Text & ": " & String.Join(" ", f.Controls.Cast(Of Control).Select(Function(c) c.Text)))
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

    ''' <summary>Closes a message box or dialog with OK.</summary>
    Public Shared Sub PressOk(ByVal dialog As Form)
        dialog.DialogResult = DialogResult.OK
    End Sub

End Class
