''' <summary>
''' Checks clsFlightPlan and clsFlightPlanLeg on an hourly and a weekly plan line. The tests cover
''' parsing of the five header fields and the six fields of each leg, and a route that starts at the
''' last destination. They also cover stop times over the repeat period, legs sorted by day then
''' time, and removal of legs down to none.
''' </summary>
Public Class FlightPlanTests
    Private Const Hourly As String = "AC#1,N1,50%,12Hr,VFR,06:00:00,07:15:00,350,R,101,KBFI,09:30:00,10:00:00,350,F,102,KSEA"
    ''' <summary>
    ''' In weekly plans the day stands before the slash. The second leg departs on day 3 and arrives
    ''' on day 4, which the tests read as Wednesday and Thursday, and the lower-case "week" still
    ''' parses as Week.
    ''' </summary>
    Private Const Weekly As String = "AC#1,N1,100%,week,IFR,1/06:00:00,1/07:15:00,65,F,7,KBFI,3/22:00:00,4/00:30:00,65,F,8,KSEA"

    <Fact>
    Public Sub ParsesTheHeaderAndSixFieldsALeg()
        Dim plan As New clsFlightPlan(Weekly)
        Assert.Equal(100, plan.TrafficPercent)
        Assert.Equal(clsFlightPlan.eRepeatPeriod.Week, plan.RepeatPeriod)
        Assert.Equal(2, plan.FlightLegs.Length)
        Dim leg As clsFlightPlanLeg = plan.FlightLegs(1)
        Assert.Equal(clsFlightPlanLeg.eWeekDay.Wednesday, leg.DepartureDay)
        Assert.Equal(clsFlightPlanLeg.eWeekDay.Thursday, leg.ArrivalDay)
        Assert.Equal(clsFlightPlanLeg.eAircraftCall.AirlineNameFlightNumber, leg.AircraftCall)
        Assert.Equal("KSEA", leg.DestinationAirport)
        ' An hourly plan carries no day, so its legs report None.
        Assert.Equal(clsFlightPlanLeg.eWeekDay.None, New clsFlightPlan(Hourly).FlightLegs(0).DepartureDay)
    End Sub

    <Fact>
    Public Sub FlightCruisesStartsAtTheLastDestination()
        ' The route starts at the last leg's destination, KSEA, and then lists each destination in
        ' order; an empty plan gives an empty string.
        Assert.Equal("KSEA-KBFI-KSEA", New clsFlightPlan(Hourly).FlightCruises)
        Assert.Equal("", New clsFlightPlan().FlightCruises)
    End Sub

    <Fact>
    Public Sub TimeOfStopsRunsThroughThePeriod()
        ' t formats the expected times in the current short time format, so the test passes under
        ' any culture.
        Dim t As Func(Of String, String) = Function(time) TimeValue(time).ToShortTimeString()
        Assert.Equal("KSEA(00:00-" & t("06:00") & ") - KBFI (" & t("07:15") & "-" & t("09:30") & ") - KSEA (" & _
                     t("10:00") & "-11:59)", New clsFlightPlan(Hourly).TimeOfStops)
        ' A 12Hr plan's stops run from 00:00 to 11:59. A weekly plan's stops run from 00:00 on day
        ' 0 to 23:59 on day 6, with /day after each time.
        Assert.Equal("KSEA(00:00/0-" & t("06:00") & "/1) - KBFI (" & t("07:15") & "/1-" & t("22:00") & "/3) - KSEA (" & _
                     t("00:30") & "/4-23:59/6)", New clsFlightPlan(Weekly).TimeOfStops)
    End Sub

    <Fact>
    Public Sub LegsSortByDayThenTime()
        Dim legs() As clsFlightPlanLeg = { _
            New clsFlightPlanLeg("2/01:00:00", "2/02:00:00", "65", "R", "1", "A"), _
            New clsFlightPlanLeg("1/09:00:00", "1/10:00:00", "65", "R", "2", "B"), _
            New clsFlightPlanLeg("1/08:00:00", "1/09:00:00", "65", "R", "3", "C"), _
            New clsFlightPlanLeg("23:00:00", "23:30:00", "65", "R", "4", "D")}
        ' Day decides first, so the leg without a day comes before the dated ones here. Within day
        ' 1, 08:00 sorts before 09:00.
        Array.Sort(legs)
        Assert.Equal({"D", "C", "B", "A"}, Array.ConvertAll(legs, Function(leg) leg.DestinationAirport))
    End Sub

    <Fact>
    Public Sub RemoveLegKeepsTheOrderAndLeavesNothingAtTheEnd()
        ' The appended KPDX leg becomes the last destination, so the route now starts there.
        Dim plan As New clsFlightPlan(Hourly & ",11:00:00,11:30:00,350,F,103,KPDX")
        ' A leg that is not in the plan is ignored and leaves the route as it was.
        plan.RemoveLeg(New clsFlightPlanLeg())
        Assert.Equal("KPDX-KBFI-KSEA-KPDX", plan.FlightCruises)
        plan.RemoveLeg(plan.FlightLegs(1))
        Assert.Equal("KPDX-KBFI-KPDX", plan.FlightCruises)
        plan.RemoveLeg(plan.FlightLegs(0))
        plan.RemoveLeg(plan.FlightLegs(0))
        ' Removing the last leg leaves the array as Nothing rather than empty, and TimeOfStops
        ' then gives an empty string.
        Assert.Null(plan.FlightLegs)
        Assert.Equal("", plan.TimeOfStops)
    End Sub
End Class
