''' <summary>
''' The Edit and Tool jobs, worked in their windows as a user works them.
''' </summary>
Public Class WindowTests
    Implements IDisposable

    ''' <summary>
    ''' Initializers run before New in declaration order: Prepare gives each test a fresh simulator,
    ''' and frmMain is then created on it.
    ''' </summary>
    Private ReadOnly Simulator As String = TestSimulator.Prepare()
    Private ReadOnly Main As New frmMain()
    Private ReadOnly Traffic As clsTraffic

    Public Sub New()
        ' MenuItem3 loads the database. Traffic is the very object frmMain holds, so changes made
        ' through the windows show up in it.
        Main.MenuItem3.PerformClick()
        Traffic = TestSimulator.TrafficOf(Main)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Main.Dispose()
    End Sub

    <Fact>
    Public Sub AirportDialogLooksUpTheNameAndSavesOnlyWithNumbers()
        Dim dialog As New frmAirport()
        ' The dialog takes the ICAO text from the loaded traffic, so typing a code fills in the
        ' airport name.
        dialog.ICAOFileText = Traffic.ICAOFileText
        dialog.Show()
        ' Save turns on once the typed code is found, even while the position fields are empty. A
        ' non-number in any of those fields turns it off again.
        Assert.False(dialog.cmdSave.Enabled)
        dialog.txtICAO.Text = "CYVR"
        Assert.Equal("Vancouver Intl, Vancouver BC", dialog.txtAirport.Text)
        Assert.True(dialog.cmdSave.Enabled)
        dialog.txtLatitude2.Text = "x"
        Assert.False(dialog.cmdSave.Enabled)
        dialog.txtLatitude1.Text = "49"
        dialog.txtLatitude2.Text = "11"
        dialog.txtLatitude3.Text = "68"
        ' Degrees 49, minutes 11 and hundredths 68 are joined as N49* 11.68'. TCompiler reads that
        ' back as 49 + 11.68 / 60, about 49.195 degrees.
        dialog.cmdSave.PerformClick()
        Assert.Equal("N49* 11.68'", dialog.Airport.Latitude)
        Assert.Equal("CYVR", dialog.Airport.ICAOCode)
    End Sub

    <Fact>
    Public Sub NewAircraftGetsTheLowestFreeId()
        ' Removing AC#2 leaves a gap between AC#1 and AC#3. The new aircraft must fill that gap
        ' rather than take AC#4, and it is appended at index 2.
        Traffic.RemoveAircraft(Array.Find(Traffic.Aircrafts, Function(a) a.ID = "AC#2"))
        Dim list As New frmAircrafts(Traffic)
        list.Show()
        ' The handler waits until the aircraft dialog that cmdAdd opens goes idle, then fills it
        ' in and saves, so PerformClick returns with the list refilled.
        TestSimulator.WhenShown(Of frmAircraft)(Sub(dialog)
                                                    dialog.txtTitle.Text = "Fokker 50"
                                                    dialog.txtSpeed.Text = "270"
                                                    dialog.cmdSave.PerformClick()
                                                End Sub)
        list.cmdAdd.PerformClick()

        Assert.Equal("AC#2", Traffic.Aircrafts(2).ID)
        ' A title typed without quotes is stored inside one pair of quotes.
        Assert.Equal("""Fokker 50""", Traffic.Aircrafts(2).Title)
        Assert.Equal(3, list.lvwAircrafts.Items.Count)
        list.Dispose()
    End Sub

    <Fact>
    Public Sub OpenAircraftSavesTheTitleInOnePairOfQuotes()
        Dim list As New frmAircrafts(Traffic)
        list.Show()
        ' FocusedItem is the entry that cmdEdit opens.
        list.lvwAircrafts.FocusedItem = list.lvwAircrafts.Items.Cast(Of ListViewItem).First(Function(item) item.Text = "Cessna Skyhawk 172SP")
        TestSimulator.WhenShown(Of frmAircraft)(Sub(dialog)
                                                    dialog.txtSpeed.Text = "125"
                                                    dialog.cmdSave.PerformClick()
                                                End Sub)
        list.cmdEdit.PerformClick()

        ' A title that already carries quotes from the file must not gain a second pair when it is
        ' saved.
        Assert.Equal("""Cessna Skyhawk 172SP""", Traffic.Aircrafts(2).Title)
        Assert.Equal(125, Traffic.Aircrafts(2).Speed)
        list.Dispose()
    End Sub

    <Fact>
    Public Sub ImportAppendsEachLineOfTheChosenFile()
        Dim import As String = Path.Combine(TestSimulator.WorkFolder, "Import.txt")
        File.WriteAllLines(import, {"AC#7,270,""Fokker 50""", "AC#8,420,""Airbus A320"""})
        ' Press waits for the file dialog that MenuItem13 opens, types the path into its drop-down
        ' combo box and presses Open.
        TestSimulator.Press("Open", import)
        Main.MenuItem13.PerformClick()

        ' The imported lines follow the three loaded aircraft, in the order they appear in the
        ' file.
        Assert.Equal({"AC#1", "AC#2", "AC#3", "AC#7", "AC#8"}, Traffic.Aircrafts.Select(Function(a) a.ID).ToArray())
        Assert.Equal("""Airbus A320""", Traffic.Aircrafts(4).Title)
    End Sub

    <Fact>
    Public Sub FlightPlansListThePlansLandingThereInEachView()
        ' The list shows only the plans that land at the given airport; the assertion expects
        ' exactly one for KPDX.
        Dim list As New frmFlightPlans(Traffic, Array.Find(Traffic.Airports, Function(a) a.ICAOCode = "KPDX"))
        list.Show()
        Assert.Equal("KSEA-KPDX-KSEA", Assert.Single(list.lvwFlights.Items.Cast(Of ListViewItem)).SubItems(3).Text)
        ' MenuItem11 and MenuItem12 each refill the list in another view, as the fourth column
        ' shows: full airport names, then stop times.
        list.MenuItem11.PerformClick()
        Assert.Equal("Seattle-Tacoma Intl - Portland Intl - Seattle-Tacoma Intl", list.lvwFlights.Items(0).SubItems(3).Text)
        list.MenuItem12.PerformClick()
        Assert.StartsWith("KSEA(00:00-", list.lvwFlights.Items(0).SubItems(3).Text)
        Assert.Equal("Dash 8-100", list.lvwFlights.Items(0).Text)

        ' A plan whose aircraft is gone shows the aircraft's ID.
        Traffic.RemoveAircraft(Array.Find(Traffic.Aircrafts, Function(a) a.ID = "AC#2"))
        ' MenuItem10 refills the list so the removal shows, and the aircraft column falls back to
        ' the plan's aircraft ID.
        list.MenuItem10.PerformClick()
        Assert.Equal("AC#2", list.lvwFlights.Items(0).Text)
        list.Dispose()
    End Sub

    <Fact>
    Public Sub RenameAndDeleteActOnTheSelectedPlans()
        Dim list As New frmFlightPlans(Traffic, Array.Find(Traffic.Airports, Function(a) a.ICAOCode = "KSEA"))
        list.Show()
        list.lvwFlights.Items(0).Selected = True
        Dim nameAtFirst As Boolean = True
        ' nameAtFirst records that cmdName starts disabled before the handler fills in both codes.
        TestSimulator.WhenShown(Of frmNameAirports)(Sub(dialog)
                                                       nameAtFirst = dialog.cmdName.Enabled
                                                       dialog.txtSource.Text = "KSFO"
                                                       dialog.txtDestination.Text = "KLAX"
                                                       dialog.cmdName.PerformClick()
                                                   End Sub)
        list.MenuItem14.PerformClick()
        Assert.False(nameAtFirst)
        ' Plan 0 read KSEA-KSFO-KSEA after loading and now reads KSEA-KLAX-KSEA.
        Assert.Equal("KSEA-KLAX-KSEA", Traffic.FlightPlans(0).FlightCruises)
        Assert.Equal("KSFO-KLAX-KSEA-KSFO", Traffic.FlightPlans(2).FlightCruises)

        list.lvwFlights.Items(0).Selected = True
        ' MenuItem1 deletes the selected plan from both the traffic and the list: 4 plans become
        ' 3, and the KSEA list drops to 2 rows.
        list.MenuItem1.PerformClick()
        Assert.Equal(3, Traffic.FlightPlans.Length)
        Assert.Equal(2, list.lvwFlights.Items.Count)
        list.Dispose()
    End Sub

    <Fact>
    Public Sub ArrivalsAndDeparturesRepeatThroughTheDay()
        ' In a culture that writes 1:27:00 PM, the times sort by time and not by their text.
        Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' CurrentCulture belongs to the test thread, which the tests share, so it is set for this
        ' test only and restored in Finally.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
        Try
            Dim times As New frmArrivalsDepartures(Traffic, Array.Find(Traffic.Airports, Function(a) a.ICAOCode = "KPDX"))
            times.Show()
            ' The KPDX plan repeats every 12 hours, giving two arrivals at 1:27 and two departures
            ' at 5:00. Sorted as text, 1:27:00 PM would come before 5:00:00 AM; sorted by time it
            ' comes after.
            Assert.Equal({"1:27:00 AM Arrival KSEA", "5:00:00 AM Departure KSEA", _
                          "1:27:00 PM Arrival KSEA", "5:00:00 PM Departure KSEA"}, _
                         times.lvwArrDep.Items.Cast(Of ListViewItem).Select(Function(item) item.Text & " " & _
                             item.SubItems(1).Text & " " & item.SubItems(3).Text).ToArray())
            times.Dispose()
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

    <Fact>
    Public Sub ALegCanBeSavedOnceItsAirportIsPicked()
        Dim leg As New frmFlightLeg(Traffic, clsFlightPlan.eRepeatPeriod.Hr24)
        leg.Show()
        leg.txtDeparture.Text = "09:00:00"
        ' A departure time alone is not enough to enable Save; it also waits for an airport.
        Assert.False(leg.cmdSave.Enabled)
        ' The picker needs its first row both focused and selected before OK. The assertions
        ' expect KBFI, the first airport listed.
        TestSimulator.WhenShown(Of frmSelectAirPort)(Sub(picker)
                                                        picker.lvwAirports.Items(0).Focused = True
                                                        picker.lvwAirports.Items(0).Selected = True
                                                        picker.cmdOK.PerformClick()
                                                    End Sub)
        leg.cmdSelectAirport.PerformClick()
        Assert.Equal("KBFI", leg.txtAirport.Text)
        Assert.True(leg.cmdSave.Enabled)
        leg.Dispose()
    End Sub

    <Fact>
    Public Sub EmptyListsOpen()
        ' Mono hands a failure in a window's Load to Application.ThreadException, and shows the
        ' window all the same.
        Dim failures As New List(Of Exception)
        ' Failures in Load arrive here instead of being thrown, so they are collected and checked
        ' for none at the end.
        Dim failed As Threading.ThreadExceptionEventHandler = Sub(sender, e) failures.Add(e.Exception)
        AddHandler Application.ThreadException, failed
        Dim kpdx As clsAirport = Array.Find(Traffic.Airports, Function(a) a.ICAOCode = "KPDX")
        ' With no aircraft at all, the plan list still opens and shows the aircraft ID; the
        ' aircraft list opens with no rows.
        Traffic.Aircrafts = Nothing
        Dim plans As New frmFlightPlans(Traffic, kpdx)
        plans.Show()
        Assert.Equal("AC#2", Assert.Single(plans.lvwFlights.Items.Cast(Of ListViewItem)).Text)
        plans.Dispose()
        Dim aircrafts As New frmAircrafts(Traffic)
        aircrafts.Show()
        Assert.Equal(0, aircrafts.lvwAircrafts.Items.Count)
        aircrafts.Dispose()

        ' With their arrays set to Nothing, the plan list and the airport list must each open with
        ' no rows.
        Traffic.FlightPlans = Nothing
        plans = New frmFlightPlans(Traffic, kpdx)
        plans.Show()
        Assert.Equal(0, plans.lvwFlights.Items.Count)
        plans.Dispose()
        Traffic.Airports = Nothing
        Dim airports As New frmAirports(Traffic)
        airports.Show()
        Assert.Equal(0, airports.lvwAirports.Items.Count)
        airports.Dispose()
        RemoveHandler Application.ThreadException, failed
        Assert.Empty(failures)
    End Sub

    <Fact>
    Public Sub CheckForUpdateOpensThePageOfThisVersion()
        Dim log As String = Path.Combine(TestSimulator.WorkFolder, "explorer.log")
        File.Delete(log)
        ' MIVEVIA_RUN and a PATH with the stubs folder in front set up what the menu launches. The
        ' test then reads the address that was opened from explorer.log.
        Environment.SetEnvironmentVariable("MIVEVIA_RUN", TestSimulator.WorkFolder)
        Environment.SetEnvironmentVariable("PATH", Path.Combine(TestSimulator.RepositoryFolder, "stubs") & ":" & _
                                           Environment.GetEnvironmentVariable("PATH"))
        Main.MenuItem17.PerformClick()

        Dim version() As String = Application.ProductVersion.Split("."c)
        ' The address is written by another process, so the test polls for the log every 100 ms,
        ' for at most about 10 seconds.
        For i As Integer = 1 To 100
            If File.Exists(log) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        ' The expected query carries the first and second parts of Application.ProductVersion as
        ' major and minor.
        Assert.Equal("http://updates.example/fs/fsupdate.php?major=" & version(0) & "&minor=" & version(1), _
                     File.ReadAllText(log).Trim())
    End Sub
End Class
