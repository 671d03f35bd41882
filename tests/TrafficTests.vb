''' <summary>
''' Checks clsTraffic directly on three text files in a scratch folder. Load writes the given lines
''' before constructing, so each test controls its input. The tests cover loading, saving back
''' sorted in file form, missing files, and removing entries down to none.
''' </summary>
Public Class TrafficTests
    Private ReadOnly Folder As String

    Public Sub New()
        ' Prepare runs in the constructor, so it runs again before each test. The scratch folder
        ' under WorkFolder is reused, and Load overwrites its files each time.
        TestSimulator.Prepare()
        Folder = Path.Combine(TestSimulator.WorkFolder, "traffic")
        Directory.CreateDirectory(Folder)
    End Sub

    Private Function Load(ByVal airports() As String, ByVal aircrafts() As String, ByVal plans() As String) As clsTraffic
        File.WriteAllLines(Path.Combine(Folder, "Airports.txt"), airports)
        File.WriteAllLines(Path.Combine(Folder, "Aircrafts.txt"), aircrafts)
        File.WriteAllLines(Path.Combine(Folder, "FlightPlans.txt"), plans)
        ' The constructor takes the three paths in the order airports, aircraft, flight plans.
        Return New clsTraffic(Path.Combine(Folder, "Airports.txt"), Path.Combine(Folder, "Aircrafts.txt"), _
                              Path.Combine(Folder, "FlightPlans.txt"))
    End Function

    <Fact>
    Public Sub LoadsTheThreeFilesAndSavesThemBackSortedInTheirFileForm()
        Dim traffic As clsTraffic = Load( _
            {"KSEA,N47* 26.99',W122* 18.66',433", "KBFI,N47* 31.79',W122* 18.12',21"}, _
            {"AC#2,250,""Dash 8-100""", "AC#1,460,""Boeing 737-400"""}, _
            {"AC#1,N1,50%,12hr,IFR,09:00:00,10:00:00,350,F,101,KBFI,06:00:00,07:00:00,350,R,102,KSEA", _
             "AC#2,N2,100%,WEEK,VFR,5/08:00:00,5/09:00:00,65,R,201,KSEA,1/10:00:00,1/11:00:00,65,F,202,KBFI"})

        Assert.Equal("Seattle-Tacoma Intl, Seattle WA", traffic.Airports(0).AirportName)
        Assert.Equal(2, traffic.Aircrafts.Length)
        ' The lower-case 12hr in the file still reads as Hr12.
        Assert.Equal(clsFlightPlan.eRepeatPeriod.Hr12, traffic.FlightPlans(0).RepeatPeriod)
        traffic.SaveToFiles()

        ' Aircraft come back sorted by ID and airports sorted by code, whatever order they were
        ' loaded in.
        Assert.Equal({"AC#1,460,""Boeing 737-400""", "AC#2,250,""Dash 8-100"""}, _
                     File.ReadAllLines(Path.Combine(Folder, "Aircrafts.txt")))
        Assert.Equal({"KBFI,N47* 31.79',W122* 18.12',21", "KSEA,N47* 26.99',W122* 18.66',433"}, _
                     File.ReadAllLines(Path.Combine(Folder, "Airports.txt")))
        ' Each plan's legs are sorted: plan 1's 06:00 leg moves ahead of its 09:00 leg, and plan
        ' 2's day-1 leg moves ahead of its day-5 leg. 12hr and WEEK are written as 12Hr and Week,
        ' and times appear in the current culture's long form.
        Assert.Equal({"AC#1,N1,50%,12Hr,IFR," & LongTime("06:00") & "," & LongTime("07:00") & ",350,R,102,KSEA," & _
                      LongTime("09:00") & "," & LongTime("10:00") & ",350,F,101,KBFI", _
                      "AC#2,N2,100%,Week,VFR,1/" & LongTime("10:00") & ",1/" & LongTime("11:00") & ",65,F,202,KBFI,5/" & _
                      LongTime("08:00") & ",5/" & LongTime("09:00") & ",65,R,201,KSEA"}, _
                     File.ReadAllLines(Path.Combine(Folder, "FlightPlans.txt")))
    End Sub

    <Fact>
    Public Sub MissingFilesLoadAsNothingAndSaveEmpty()
        Dim traffic As New clsTraffic(Path.Combine(Folder, "none1.txt"), Path.Combine(Folder, "none2.txt"), _
                                      Path.Combine(Folder, "none3.txt"))
        ' A file that does not exist loads as Nothing, not as an empty array.
        Assert.Null(traffic.Airports)
        Assert.Null(traffic.FlightPlans)
        traffic.SaveToFiles()
        ' Saving a Nothing list still creates the file, with zero bytes.
        Assert.Equal(0, New FileInfo(Path.Combine(Folder, "none3.txt")).Length)
    End Sub

    <Fact>
    Public Sub RemovingTheLastEntryLeavesNothing()
        Dim traffic As clsTraffic = Load({"KSEA,N47* 26.99',W122* 18.66',433"}, {"AC#1,460,""B"""}, _
            {"AC#1,N1,100%,24Hr,IFR,06:00:00,07:00:00,350,F,1,KSEA", "AC#1,N2,100%,24Hr,IFR,06:00:00,07:00:00,350,F,2,KSEA"})
        Dim second As clsFlightPlan = traffic.FlightPlans(1)

        ' A plan that is not in the list is ignored, so the count stays at 2.
        traffic.RemoveFlightPlan(New clsFlightPlan())
        Assert.Equal(2, traffic.FlightPlans.Length)
        traffic.RemoveFlightPlan(traffic.FlightPlans(0))
        ' Assert.Same checks that the remaining entry is the very object read before, not a copy.
        Assert.Same(second, Assert.Single(traffic.FlightPlans))
        traffic.RemoveFlightPlan(second)
        ' Removing the only entry leaves Nothing, and the same holds for airports and aircraft
        ' below.
        Assert.Null(traffic.FlightPlans)
        traffic.RemoveAirport(traffic.Airports(0))
        Assert.Null(traffic.Airports)
        traffic.RemoveAircraft(traffic.Aircrafts(0))
        Assert.Null(traffic.Aircrafts)
    End Sub
End Class
