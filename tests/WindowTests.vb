''' <summary>
''' The Edit and Tool jobs, worked in their windows as a user works them.
''' </summary>
Public Class WindowTests
    Implements IDisposable

    Private ReadOnly Simulator As String = TestSimulator.Prepare()
    Private ReadOnly Main As New frmMain()
    Private ReadOnly Traffic As clsTraffic

    Public Sub New()
        Main.MenuItem3.PerformClick()
        Traffic = TestSimulator.TrafficOf(Main)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Main.Dispose()
    End Sub

    <Fact>
    Public Sub AirportDialogLooksUpTheNameAndSavesOnlyWithNumbers()
        Dim dialog As New frmAirport()
        dialog.ICAOFileText = Traffic.ICAOFileText
        dialog.Show()
        Assert.False(dialog.cmdSave.Enabled)
        dialog.txtICAO.Text = "CYVR"
        Assert.Equal("Vancouver Intl, Vancouver BC", dialog.txtAirport.Text)
        Assert.True(dialog.cmdSave.Enabled)
        dialog.txtLatitude2.Text = "x"
        Assert.False(dialog.cmdSave.Enabled)
        dialog.txtLatitude1.Text = "49"
        dialog.txtLatitude2.Text = "11"
        dialog.txtLatitude3.Text = "68"
        dialog.cmdSave.PerformClick()
        Assert.Equal("N49* 11.68'", dialog.Airport.Latitude)
        Assert.Equal("CYVR", dialog.Airport.ICAOCode)
    End Sub

    <Fact>
    Public Sub NewAircraftGetsTheLowestFreeId()
        Traffic.RemoveAircraft(Array.Find(Traffic.Aircrafts, Function(a) a.ID = "AC#2"))
        Dim list As New frmAircrafts(Traffic)
        list.Show()
        TestSimulator.WhenShown(Of frmAircraft)(Sub(dialog)
                                                    dialog.txtTitle.Text = "Fokker 50"
                                                    dialog.txtSpeed.Text = "270"
                                                    dialog.cmdSave.PerformClick()
                                                End Sub)
        list.cmdAdd.PerformClick()

        Assert.Equal("AC#2", Traffic.Aircrafts(2).ID)
        Assert.Equal("""Fokker 50""", Traffic.Aircrafts(2).Title)
        Assert.Equal(3, list.lvwAircrafts.Items.Count)
        list.Dispose()
    End Sub

    <Fact>
    Public Sub OpenAircraftSavesTheTitleInOnePairOfQuotes()
        Dim list As New frmAircrafts(Traffic)
        list.Show()
        list.lvwAircrafts.FocusedItem = list.lvwAircrafts.Items.Cast(Of ListViewItem).First(Function(item) item.Text = "Cessna Skyhawk 172SP")
        TestSimulator.WhenShown(Of frmAircraft)(Sub(dialog)
                                                    dialog.txtSpeed.Text = "125"
                                                    dialog.cmdSave.PerformClick()
                                                End Sub)
        list.cmdEdit.PerformClick()

        Assert.Equal("""Cessna Skyhawk 172SP""", Traffic.Aircrafts(2).Title)
        Assert.Equal(125, Traffic.Aircrafts(2).Speed)
        list.Dispose()
    End Sub

    <Fact>
    Public Sub ImportAppendsEachLineOfTheChosenFile()
        Dim import As String = Path.Combine(TestSimulator.WorkFolder, "Import.txt")
        File.WriteAllLines(import, {"AC#7,270,""Fokker 50""", "AC#8,420,""Airbus A320"""})
        TestSimulator.Press("Open", import)
        Main.MenuItem13.PerformClick()

        Assert.Equal({"AC#1", "AC#2", "AC#3", "AC#7", "AC#8"}, Traffic.Aircrafts.Select(Function(a) a.ID).ToArray())
        Assert.Equal("""Airbus A320""", Traffic.Aircrafts(4).Title)
    End Sub

    <Fact>
    Public Sub FlightPlansListThePlansLandingThereInEachView()
        Dim list As New frmFlightPlans(Traffic, Array.Find(Traffic.Airports, Function(a) a.ICAOCode = "KPDX"))
        list.Show()
        Assert.Equal("KSEA-KPDX-KSEA", Assert.Single(list.lvwFlights.Items.Cast(Of ListViewItem)).SubItems(3).Text)
        list.MenuItem11.PerformClick()
        Assert.Equal("Seattle-Tacoma Intl - Portland Intl - Seattle-Tacoma Intl", list.lvwFlights.Items(0).SubItems(3).Text)
        list.MenuItem12.PerformClick()
        Assert.StartsWith("KSEA(00:00-", list.lvwFlights.Items(0).SubItems(3).Text)
        list.Dispose()
    End Sub

    <Fact>
    Public Sub RenameAndDeleteActOnTheSelectedPlans()
        Dim list As New frmFlightPlans(Traffic, Array.Find(Traffic.Airports, Function(a) a.ICAOCode = "KSEA"))
        list.Show()
        list.lvwFlights.Items(0).Selected = True
        TestSimulator.WhenShown(Of frmNameAirports)(Sub(dialog)
                                                       dialog.txtSource.Text = "KSFO"
                                                       dialog.txtDestination.Text = "KLAX"
                                                       dialog.cmdName.PerformClick()
                                                   End Sub)
        list.MenuItem14.PerformClick()
        Assert.Equal("KSEA-KLAX-KSEA", Traffic.FlightPlans(0).FlightCruises)
        Assert.Equal("KSFO-KLAX-KSEA-KSFO", Traffic.FlightPlans(2).FlightCruises)

        list.lvwFlights.Items(0).Selected = True
        list.MenuItem1.PerformClick()
        Assert.Equal(3, Traffic.FlightPlans.Length)
        Assert.Equal(2, list.lvwFlights.Items.Count)
        list.Dispose()
    End Sub

    <Fact>
    Public Sub ArrivalsAndDeparturesRepeatThroughTheDay()
        Dim times As New frmArrivalsDepartures(Traffic, Array.Find(Traffic.Airports, Function(a) a.ICAOCode = "KPDX"))
        Assert.Equal({LongTime("01:27") & " Arrival KSEA", LongTime("05:00") & " Departure KSEA", _
                      LongTime("13:27") & " Arrival KSEA", LongTime("17:00") & " Departure KSEA"}, _
                     times.lvwArrDep.Items.Cast(Of ListViewItem).Select(Function(item) item.Text & " " & _
                         item.SubItems(1).Text & " " & item.SubItems(3).Text).ToArray())
        times.Dispose()
    End Sub

    <Fact>
    Public Sub AnEmptyFlightPlanListOpens()
        Traffic.FlightPlans = Nothing
        Dim list As New frmFlightPlans(Traffic, Traffic.Airports(0))
        list.Show()
        Assert.Equal(0, list.lvwFlights.Items.Count)
        list.Dispose()
    End Sub

    <Fact>
    Public Sub CheckForUpdateOpensThePageOfThisVersion()
        Dim log As String = Path.Combine(TestSimulator.WorkFolder, "explorer.log")
        File.Delete(log)
        Environment.SetEnvironmentVariable("MIVEVIA_RUN", TestSimulator.WorkFolder)
        Environment.SetEnvironmentVariable("PATH", Path.Combine(TestSimulator.RepositoryFolder, "stubs") & ":" & _
                                           Environment.GetEnvironmentVariable("PATH"))
        Main.MenuItem17.PerformClick()

        Dim version() As String = Application.ProductVersion.Split("."c)
        For i As Integer = 1 To 100
            If File.Exists(log) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.Equal("http://updates.example/fs/fsupdate.php?major=" & version(0) & "&minor=" & version(1), _
                     File.ReadAllText(log).Trim())
    End Sub
End Class
