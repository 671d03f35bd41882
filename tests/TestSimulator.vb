<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the program finds on a user's machine: a fresh copy of stubs/FS2002 as the simulator
''' folder, named by the registry value "EXE Path", and the program's folder, where the console
''' runner stands as the executable, as the current folder with no text files in it yet.
''' </summary>
Module TestSimulator
    Public ReadOnly ProgramFolder As String = Path.GetDirectoryName(Application.ExecutablePath)
    Public ReadOnly RepositoryFolder As String = Path.GetFullPath(Path.Combine(ProgramFolder, "..", "..", "..", ".."))
    Public ReadOnly WorkFolder As String = Path.Combine(Path.GetTempPath(), "mivevia-tests")

    Public Function Prepare() As String
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", Path.Combine(WorkFolder, "registry"))
        Dim simulator As String = Path.Combine(WorkFolder, "FS2002")
        If Directory.Exists(simulator) Then Directory.Delete(simulator, True)
        FileIO.FileSystem.CopyDirectory(Path.Combine(RepositoryFolder, "stubs", "FS2002"), simulator)
        Dim key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey( _
            "SOFTWARE\Microsoft\Microsoft Games\Flight Simulator\8.0")
        key.SetValue("EXE Path", simulator)
        key.Flush()
        key.Close()
        For Each name As String In {"Airports.txt", "Aircrafts.txt", "FlightPlans.txt"}
            File.Delete(Path.Combine(ProgramFolder, name))
        Next
        ChDir(ProgramFolder)
        Return simulator
    End Function

    ''' <summary>
    ''' The traffic that frmMain holds after Decompile.
    ''' </summary>
    Public Function TrafficOf(ByVal main As frmMain) As clsTraffic
        Return CType(GetType(frmMain).GetField("pobTraffic", Reflection.BindingFlags.NonPublic Or _
            Reflection.BindingFlags.Instance).GetValue(main), clsTraffic)
    End Function

    ''' <summary>
    ''' Acts in the next modal window of type T once its message loop idles, as a user would.
    ''' </summary>
    Public Sub WhenShown(Of T As Form)(ByVal action As Action(Of T))
        WhenShown(Function(form) TypeOf form Is T, Sub(form) action(DirectCast(form, T)))
    End Sub

    ''' <summary>
    ''' Presses the button with this text in the next window that shows one, once its message loop
    ''' idles, as a user would; what is typed goes first into the window's text box, as the file
    ''' name of Mono's file dialogs.
    ''' </summary>
    Public Sub Press(ByVal button As String, Optional ByVal typed As String = Nothing)
        WhenShown(Function(form) form.Controls.OfType(Of Button).Any(Function(b) b.Text = button), _
                  Sub(form)
                      If typed IsNot Nothing Then form.Controls.OfType(Of ComboBox).First( _
                          Function(box) box.DropDownStyle = ComboBoxStyle.DropDown).Text = typed
                      form.Controls.OfType(Of Button).First(Function(b) b.Text = button).PerformClick()
                  End Sub)
    End Sub

    Private Sub WhenShown(ByVal fits As Func(Of Form, Boolean), ByVal action As Action(Of Form))
        Dim handler As EventHandler = Nothing
        handler = Sub(sender, e)
                      For Each form As Form In Application.OpenForms
                          If form.Visible AndAlso fits(form) Then
                              RemoveHandler Application.Idle, handler
                              action(form)
                              Return
                          End If
                      Next
                  End Sub
        AddHandler Application.Idle, handler
    End Sub

    ''' <summary>
    ''' A time as the program writes it in the current culture.
    ''' </summary>
    Public Function LongTime(ByVal time As String) As String
        Return TimeValue(time).ToLongTimeString()
    End Function
End Module
