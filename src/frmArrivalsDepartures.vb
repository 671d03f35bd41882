''' <summary>
''' Lists the arrivals at one airport, each followed by the departure that comes after it, built
''' from the traffic's flight plans and repeated through the day. The constructor does all the work.
''' It walks the legs of each plan that does not repeat weekly, and for each leg ending at the
''' airport's ICAO code it adds an Arrival row and a Departure row for each repeat. The rows are
''' then sorted by the time they show.
''' </summary>
Public Class frmArrivalsDepartures

	Public Sub New(ByRef obTraffic As clsTraffic, ByRef obAirport As clsAirport)
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		Dim obFlightPlan As clsFlightPlan = Nothing
		Dim obLeg As clsFlightPlanLeg = Nothing
		Dim iCounter As Integer
		Dim liNewTime As ListViewItem
		Dim dtTime As DateTime
		Dim dtAddedTime As DateTime
		Dim iIndex As Integer

		' With no flight plans the list stays empty but still gets its sorter.
		If Not IsNothing(obTraffic.FlightPlans) Then
			For Each obFlightPlan In obTraffic.FlightPlans
				If obFlightPlan.RepeatPeriod <> clsFlightPlan.eRepeatPeriod.Week Then
					For iIndex = 0 To obFlightPlan.FlightLegs.Length - 1
						obLeg = obFlightPlan.FlightLegs(iIndex)
						If obLeg.DestinationAirport = obAirport.ICAOCode Then
							' RepeatPeriod serves as the step in hours, so a step of 6 adds rows
							' offset by 0, 6, 12 and 18 hours from the leg's times.
							For iCounter = 0 To 23 Step obFlightPlan.RepeatPeriod
								dtTime = obLeg.ArrivalTime
								dtAddedTime = dtTime.AddHours(iCounter)
								liNewTime = New ListViewItem(dtAddedTime.ToLongTimeString)
								liNewTime.SubItems.Add("Arrival")
								liNewTime.SubItems.Add(obFlightPlan.AircraftRegistration)
								' The legs form a loop, so the first leg arrives from the last
								' leg's destination: with three legs, leg 0 comes from leg 2's
								' destination.
								If iIndex - 1 < 0 Then
									liNewTime.SubItems.Add(obFlightPlan.FlightLegs(obFlightPlan.FlightLegs.GetUpperBound(0)).DestinationAirport)
								Else
									liNewTime.SubItems.Add(obFlightPlan.FlightLegs(iIndex - 1).DestinationAirport)
								End If
								lvwArrDep.Items.Add(liNewTime)
								' The departure is the next leg, or leg 0 after the last leg,
								' which closes the same loop.
								If iIndex + 1 <= obFlightPlan.FlightLegs.Length - 1 Then
									dtTime = obFlightPlan.FlightLegs(iIndex + 1).DepartureTime
									dtAddedTime = dtTime.AddHours(iCounter)
									liNewTime = New ListViewItem(dtAddedTime.ToLongTimeString)
									liNewTime.SubItems.Add("Departure")
									liNewTime.SubItems.Add(obFlightPlan.AircraftRegistration)
									liNewTime.SubItems.Add(obFlightPlan.FlightLegs(iIndex + 1).DestinationAirport)
									lvwArrDep.Items.Add(liNewTime)
								Else
									dtTime = obFlightPlan.FlightLegs(0).DepartureTime
									dtAddedTime = dtTime.AddHours(iCounter)
									liNewTime = New ListViewItem(dtAddedTime.ToLongTimeString)
									liNewTime.SubItems.Add("Departure")
									liNewTime.SubItems.Add(obFlightPlan.AircraftRegistration)
									liNewTime.SubItems.Add(obFlightPlan.FlightLegs(0).DestinationAirport)
									lvwArrDep.Items.Add(liNewTime)
								End If
							Next
						End If
					Next
				End If
			Next
		End If

		' Sorting compares the times that the items show, as their text need not sort in time order.
		lvwArrDep.ListViewItemSorter = Comparer(Of ListViewItem).Create( _
			Function(x, y) CDate(x.Text).CompareTo(CDate(y.Text)))
		lvwArrDep.Sort()

	End Sub

	Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
		Me.Close()
	End Sub

    Private Sub frmArrivalsDepartures_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
