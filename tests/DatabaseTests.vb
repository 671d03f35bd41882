''' <summary>
''' Decompile, Compile and the flight-time calculation, run through the stand-in tools as the
''' program runs them.
''' </summary>
Public Class DatabaseTests
    Implements IDisposable

    ''' <summary>
    ''' Field initializers run in declaration order, and xUnit makes a new instance for each test.
    ''' So every test gets a fresh simulator copy and registry entry from Prepare before frmMain is
    ''' created on them.
    ''' </summary>
    Private ReadOnly Simulator As String = TestSimulator.Prepare()
    Private ReadOnly Main As New frmMain()

    ''' <summary>
    ''' xUnit calls Dispose after each test, so the main window is released even when an assertion
    ''' has failed.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Main.Dispose()
    End Sub

    ''' <summary>
    ''' This is the same path Simulator.TrafficBgl builds from the registry, taken here from the
    ''' folder Prepare returned.
    ''' </summary>
    Private Function TrafficBgl() As String
        Return Path.Combine(Simulator, "SCENEDB", "atc", "scenery", "traffic.bgl")
    End Function

    <Fact>
    Public Sub StartShowsTheInfoBoxAndFindsTheSimulator()
        ' Every window that opens over the main one is noted and closed, so that a message box
        ' fails the test instead of waiting for a user.
        Dim shown As New List(Of String)
        ' Each Idle event handles at most one window, thanks to Exit For. The texts of that
        ' window's direct controls are joined so the assertions can look for the info text.
        Dim answer As EventHandler = Sub(sender, e)
                                         For Each box As Form In Application.OpenForms
                                             If box IsNot Main AndAlso box.Visible Then
                                                 shown.Add(box.GetType().Name & ": " & String.Join(" ", _
                                                     box.Controls.Cast(Of Control).Select(Function(c) c.Text)))
                                                 box.Close()
                                                 Exit For
                                             End If
                                         Next
                                     End Sub
        ' Application.Idle is a shared event, so the handler is attached before Show and removed
        ' in Finally; otherwise it would keep closing windows in later tests.
        AddHandler Application.Idle, answer
        Try
            Main.Show()
        Finally
            RemoveHandler Application.Idle, answer
        End Try

        ' Assert.Single fails if no window or more than one window opened, so the info box must be
        ' the only one at start.
        Assert.StartsWith("frmInfo: ", Assert.Single(shown))
        Assert.Contains("Enjoy TrafficPlaner!", shown(0))
        Assert.True(Main.Visible)
        ' Before anything is loaded, MenuItem7 is hidden and MenuItem4 is disabled; the next test
        ' expects both to turn on after MenuItem3.
        Assert.False(Main.MenuItem7.Visible)
        Assert.False(Main.MenuItem4.Enabled)
    End Sub

    <Fact>
    Public Sub DecompileLoadsTheDatabaseAndOffersTheEditMenu()
        Main.MenuItem3.PerformClick()

        Assert.True(Main.MenuItem7.Visible)
        Assert.True(Main.MenuItem4.Enabled)
        ' TrafficOf reads frmMain's private pobTraffic field, so the objects checked here are the
        ' ones the window holds.
        Dim traffic As clsTraffic = TestSimulator.TrafficOf(Main)
        Assert.Equal(6, traffic.Airports.Length)
        Assert.Equal("Seattle-Tacoma Intl, Seattle WA", Array.Find(traffic.Airports, Function(a) a.ICAOCode = "KSEA").AirportName)
        Assert.Equal(3, traffic.Aircrafts.Length)
        Assert.Equal(4, traffic.FlightPlans.Length)
        Assert.Equal("KSEA-KSFO-KSEA", traffic.FlightPlans(0).FlightCruises)
    End Sub

    <Fact>
    Public Sub CompileWritesTheChangesAndWorksOutTheArrivals()
        Main.MenuItem3.PerformClick()
        Dim traffic As clsTraffic = TestSimulator.TrafficOf(Main)
        ' Growing the array and editing the first leg change the held traffic in place, and
        ' MenuItem4 then has to write those changes out.
        ReDim Preserve traffic.Aircrafts(3)
        traffic.Aircrafts(3) = New clsAircraft("AC#4,300,""Fokker 50""")
        traffic.FlightPlans(0).FlightLegs(0).DepartureTime = TimeValue("08:00")

        Main.MenuItem4.PerformClick()
        Assert.Contains("AC#4,300,""Fokker 50""", File.ReadAllLines(TrafficBgl()))
        ' Reloading takes the arrival from TCompiler's own calculation. About 590 / 460 is 1.28
        ' hours, or 76.96 minutes, which rounds to 77, so 08:00 becomes 09:17.
        Main.MenuItem3.PerformClick()

        traffic = TestSimulator.TrafficOf(Main)
        ' Quotes are stripped before comparing, since the file form keeps the title in quotes.
        Assert.Equal("Fokker 50", traffic.Aircrafts(3).Title.Replace("""", ""))
        ' KSEA to KSFO, about 590 nm, at 460 knots: 1 hour 17 minutes.
        Assert.Equal(TimeValue("09:17"), traffic.FlightPlans(0).FlightLegs(0).ArrivalTime)
    End Sub

    <Fact>
    Public Sub EndAsksToCompileTheChangesFirst()
        ' Press sets up its Idle handler ahead of time, and OK answers the info box that Show
        ' opens.
        TestSimulator.Press("OK")
        Main.Show()
        Main.MenuItem3.PerformClick()
        ' These bytes are the baseline that proves a cancelled exit writes nothing.
        Dim bgl() As Byte = File.ReadAllBytes(TrafficBgl())
        ' The aircraft list that MenuItem9 opens is closed as soon as it idles, so the click
        ' returns.
        TestSimulator.WhenShown(Of frmAircrafts)(Sub(list) list.cmdClose.PerformClick())
        Main.MenuItem9.PerformClick()
        TestSimulator.TrafficOf(Main).Aircrafts(2).Speed = 125

        ' Cancel must keep the program open and leave traffic.bgl unchanged byte for byte.
        TestSimulator.Press("Cancel")
        Main.MenuItem6.PerformClick()
        Assert.True(Main.Visible)
        Assert.Equal(bgl, File.ReadAllBytes(TrafficBgl()))

        ' Yes must compile before ending: the window ends up disposed and the database holds the
        ' new speed of 125.
        TestSimulator.Press("Yes")
        Main.MenuItem6.PerformClick()
        Assert.True(Main.IsDisposed)
        Assert.Contains("AC#3,125,""Cessna Skyhawk 172SP""", File.ReadAllLines(TrafficBgl()))
    End Sub

    <Fact>
    Public Sub FlightPlanShowsTheArrivalsAndRestoresTheDatabase()
        Main.MenuItem3.PerformClick()
        Dim bgl() As Byte = File.ReadAllBytes(TrafficBgl())
        Dim plans() As Byte = File.ReadAllBytes(Path.Combine(TestSimulator.ProgramFolder, "FlightPlans.txt"))

        Dim editor As New frmFlightPlan(TestSimulator.TrafficOf(Main))
        editor.FlightPlan = New clsFlightPlan( _
            "AC#3,N999,100%,WEEK,VFR,2/09:00:00,2/09:00:00,65,R,1,KGEG,6/23:00:00,6/23:00:00,65,R,2,KBFI")

        ' Both legs take 1:37 here. 2/09:00 gives 2/10:37, and 6/23:00 runs past midnight into day
        ' 7, which TCompiler's Days Mod 7 writes as day 0.
        Assert.Equal("2/" & LongTime("10:37"), editor.lvwFlights.Items(0).SubItems(1).Text)
        Assert.Equal("0/" & LongTime("00:37"), editor.lvwFlights.Items(1).SubItems(1).Text)
        Assert.True(editor.cmdSave.Enabled)
        Assert.Equal(bgl, File.ReadAllBytes(TrafficBgl()))
        Assert.Equal(plans, File.ReadAllBytes(Path.Combine(TestSimulator.ProgramFolder, "FlightPlans.txt")))

        ' A tool that cannot be run still leaves both files as they were.
        Dim decompiler As String = Path.Combine(TestSimulator.ProgramFolder, "TDecompiler.exe")
        File.Move(decompiler, decompiler & ".away")
        Try
            ' Assigning the same plan again reruns the calculation, and here it must throw.
            Assert.ThrowsAny(Of Exception)(Sub() editor.FlightPlan = editor.FlightPlan)
        Finally
            File.Move(decompiler & ".away", decompiler)
        End Try
        ' Both baselines must still match after the failure, so the database and the plan file
        ' come back on that path too.
        Assert.Equal(bgl, File.ReadAllBytes(TrafficBgl()))
        Assert.Equal(plans, File.ReadAllBytes(Path.Combine(TestSimulator.ProgramFolder, "FlightPlans.txt")))
        editor.Dispose()
    End Sub
End Class
