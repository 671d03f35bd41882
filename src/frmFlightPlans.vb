' Lists every flight plan in a shared traffic object that has at least one leg ending at the
' chosen airport, and lets the user edit, add, delete, rename destinations in, and export those
' plans. The load handler rebuilds the list view from the traffic object each time and stores each
' plan object in its item's Tag. Every menu action either reads those tags or changes the
' traffic's FlightPlans array, and then calls the load handler again to refresh. The content of
' the fourth column depends on a private view field, which the three view menu items set before
' they reload.
Option Strict On

Public Class frmFlightPlans

    ''' <summary>
    ''' Only stores the two references. The load handler reads pobAirport.AirportName and
    ''' pobTraffic.FlightPlans as soon as the form loads, so neither argument may be Nothing.
    ''' </summary>
    Public Sub New(ByRef obTraffic As clsTraffic, ByRef obAirport As clsAirport)
        MyBase.New()

        pobTraffic = obTraffic
        pobAirport = obAirport

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Chooses what the fourth column shows: the raw cruise string, the stop times, or the cruise
    ''' string with each code replaced by a name looked up in ICAOFileText.
    ''' </summary>
    Private Enum eView
        ICAORoundtrip
        AirportRoundtrip
        StopDurations
    End Enum

#Region " Private declarations "
    Private pobAirport As clsAirport = Nothing
    Private pobTraffic As clsTraffic = Nothing
    ''' <summary>
    ''' Starts in ICAORoundtrip mode; only MenuItem10, MenuItem11 and MenuItem12 change it.
    ''' </summary>
    Private penView As eView = eView.ICAORoundtrip
#End Region

    ''' <summary>
    ''' Also called directly by the other handlers as a refresh. Clearing the items first keeps
    ''' repeated calls from duplicating rows. Each added row keeps its plan in Tag, and the delete,
    ''' edit, export and rename handlers read the plan back from there.
    ''' </summary>
    Private Sub frmFlightPlans_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        lvwFlights.Items.Clear()

        ' ------------------------------
        ' Declarations
        ' ------------------------------
        Dim lvwFlight As System.Windows.Forms.ListViewItem = Nothing
        Dim lFlight As Integer = 0
        Dim obFlightPlan As clsFlightPlan = Nothing
        Dim obFlightPlanLeg As clsFlightPlanLeg = Nothing
        Dim obProgress As MiveVia.Dialogs.SimpleProgressDialog = New MiveVia.Dialogs.SimpleProgressDialog("Loading Flightplans for " & Me.pobAirport.AirportName & " ...", "Loading Flightplans")

        ' ----------------------------------------
        ' get all flight plans for current airport
        ' ----------------------------------------
        If Not IsNothing(Me.pobTraffic.FlightPlans) Then
            For lFlight = 0 To Me.pobTraffic.FlightPlans.Length - 1
                ' With 4 plans the bar shows 0, 25, 50 and 75; it does not reach 100 inside the
                ' loop.
                obProgress.Progress = CInt(lFlight / Me.pobTraffic.FlightPlans.Length * 100)
                obFlightPlan = Me.pobTraffic.FlightPlans(lFlight)
                Dim bInclude As Boolean = False

                ' Only leg destinations are compared with the airport's ICAO code, using an exact
                ' string match. A plan is included as soon as one leg arrives here.
                For Each obFlightPlanLeg In obFlightPlan.FlightLegs
                    ' --------------------------------
                    ' selected airport is destination
                    ' --------------------------------
                    If obFlightPlanLeg.DestinationAirport = Me.pobAirport.ICAOCode Then
                        bInclude = True
                        Exit For
                    End If
                Next
                ' -----------------------------------
                ' take airport into flightplan view
                ' -----------------------------------
                If (bInclude) Then
                    Dim obAircraft As clsAircraft
                    ' An aircraft that is not in the traffic shows its ID instead of a title.
                    Dim sAircraft As String = obFlightPlan.AircraftID
                    ' --------------------------------
                    ' get aircraft from flight plan
                    ' --------------------------------
                    If Not IsNothing(Me.pobTraffic.Aircrafts) Then
                        ' Linear search in which the first aircraft with a matching ID wins.
                        ' Double quotes are stripped from its title before display.
                        For Each obAircraft In Me.pobTraffic.Aircrafts
                            If obFlightPlan.AircraftID = obAircraft.ID Then
                                sAircraft = obAircraft.Title.Replace("""", "")
                                Exit For
                            End If
                        Next
                    End If
                    ' --------------------------------
                    ' fill aircraft to view
                    ' --------------------------------
                    lvwFlight = lvwFlights.Items.Add(sAircraft)
                    ' --------------------------------
                    ' fill registration
                    ' --------------------------------
                    lvwFlight.SubItems.Add(obFlightPlan.AircraftRegistration)
                    ' --------------------------------
                    ' fill frequency
                    ' --------------------------------
                    lvwFlight.SubItems.Add(obFlightPlan.RepeatPeriod.ToString)
                    ' --------------------------------
                    ' fill rundreise
                    ' --------------------------------
                    Select Case Me.penView
                        Case eView.ICAORoundtrip
                            lvwFlight.SubItems.Add(obFlightPlan.FlightCruises)
                        Case eView.StopDurations
                            lvwFlight.SubItems.Add(obFlightPlan.TimeOfStops)
                        Case eView.AirportRoundtrip
                            ' Splits the cruise string on "-". Each token is searched for as a
                            ' substring of ICAOFileText, and the name is taken from the text
                            ' between the next "=" and the next ",". For example, "ABCD=Some Field
                            ' / North," becomes "Some Field/North". A token that is not found
                            ' stays as the plain code.
                            Dim asAirports() As String = obFlightPlan.FlightCruises.Split("-".ToCharArray)
                            Dim lAirport As Integer = 0
                            Dim sFormatedLine As String = ""
                            For lAirport = 0 To asAirports.Length - 1
                                Dim lPos As Integer = Me.pobTraffic.ICAOFileText.IndexOf(asAirports(lAirport))
                                If (lPos > -1) Then
                                    lPos = Me.pobTraffic.ICAOFileText.IndexOf("=", lPos)
                                    Dim lPos2 As Integer = Me.pobTraffic.ICAOFileText.IndexOf(",", lPos)
                                    asAirports(lAirport) = Me.pobTraffic.ICAOFileText.Substring(lPos + 1, lPos2 - (lPos + 1)).Replace(" / ", "/").Replace(" - ", "-")
                                End If
                                ' Every piece is prefixed with " - ", which is why the leading
                                ' three characters are cut off afterwards. For example, pieces A
                                ' and B give " - A - B", which becomes "A - B". An empty cruise
                                ' string still splits into one empty token, so the cut always has
                                ' at least three characters to remove.
                                sFormatedLine = sFormatedLine & " - " & asAirports(lAirport)
                            Next
                            ' --------------------------------
                            ' finalize trips
                            ' --------------------------------
                            lvwFlight.SubItems.Add(sFormatedLine.Substring(3).Trim)
                    End Select
                    ' --------------------------------
                    ' set attached flight plan
                    ' --------------------------------
                    lvwFlight.Tag = obFlightPlan
                End If
            Next
        End If
        obProgress.Close()
    End Sub

    Private Sub ContextMenu1_Popup(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Each of the three view items checks itself, unchecks the other two, sets the view mode and
    ''' rebuilds the list. The mode must be set before the reload, because the load handler reads
    ''' it.
    ''' </summary>
    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        Me.MenuItem11.Checked = True
        Me.MenuItem12.Checked = False
        Me.MenuItem10.Checked = False
        Me.penView = eView.AirportRoundtrip
        Me.frmFlightPlans_Load(sender, e)
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        Me.MenuItem10.Checked = True
        Me.MenuItem12.Checked = False
        Me.MenuItem11.Checked = False
        Me.penView = eView.ICAORoundtrip
        Me.frmFlightPlans_Load(sender, e)
    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        Me.MenuItem12.Checked = True
        Me.MenuItem11.Checked = False
        Me.MenuItem10.Checked = False
        Me.penView = eView.StopDurations
        Me.frmFlightPlans_Load(sender, e)
    End Sub

    ''' <summary>
    ''' Removes each selected plan through RemoveFlightPlan, using the plan stored in the row's Tag.
    ''' The list view is not rebuilt until after the loop, so the selection indexes stay the same
    ''' while plans are removed. With nothing selected, the handler only refreshes.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Dim lFlight As Integer = 0
        Dim oProgress As MiveVia.Dialogs.SimpleProgressDialog = New MiveVia.Dialogs.SimpleProgressDialog("", "Delete Flight Plans")
        For lFlight = 0 To Me.lvwFlights.SelectedItems.Count - 1
            oProgress.Progress = CInt(lFlight / Me.lvwFlights.SelectedItems.Count * 100)
            Me.pobTraffic.RemoveFlightPlan(CType(Me.lvwFlights.SelectedItems(lFlight).Tag, clsFlightPlan))
        Next
        oProgress.Close()
        Me.frmFlightPlans_Load(sender, e)
    End Sub

    ''' <summary>
    ''' Editing needs a focused row. The focused row's tagged plan is handed to the edit dialog, and
    ''' the list is rebuilt only when the dialog returns OK.
    ''' </summary>
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        If (Me.lvwFlights.FocusedItem Is Nothing) Then
            MsgBox("Please select first a Flightplan!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Dim frmFlightPlan As frmFlightPlan = New frmFlightPlan(Me.pobTraffic)
        frmFlightPlan.FlightPlan = CType(Me.lvwFlights.FocusedItem.Tag, clsFlightPlan)
        If (frmFlightPlan.ShowDialog = DialogResult.OK) Then
            Me.frmFlightPlans_Load(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' After OK, the FlightPlans array grows by one and the new plan goes in the last slot. For
    ''' example, an upper bound of 4 becomes 5, and the plan lands at index 5. When the array is
    ''' Nothing, ReDim Preserve creates a one-element array. The new plan only shows up in the list
    ''' if one of its legs ends at this airport.
    ''' </summary>
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Dim frmFlightPlan As frmFlightPlan = New frmFlightPlan(Me.pobTraffic)
        If (frmFlightPlan.ShowDialog = DialogResult.OK) Then
            If (Me.pobTraffic.FlightPlans Is Nothing) Then
                ReDim Preserve Me.pobTraffic.FlightPlans(0)
            Else
                ReDim Preserve Me.pobTraffic.FlightPlans(Me.pobTraffic.FlightPlans.GetUpperBound(0) + 1)
            End If
            Me.pobTraffic.FlightPlans(Me.pobTraffic.FlightPlans.GetUpperBound(0)) = frmFlightPlan.FlightPlan
            Me.frmFlightPlans_Load(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Suggests "&lt;ICAO&gt;-Flightplans.txt" in the user's personal folder. Only the plans
    ''' currently shown in the list are exported, one line per plan.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Me.SaveFileDialog1.FileName = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), Me.pobAirport.ICAOCode & "-Flightplans.txt")
        If (Me.SaveFileDialog1.ShowDialog() = DialogResult.OK) Then
            Dim obProgress As MiveVia.Dialogs.SimpleProgressDialog = New MiveVia.Dialogs.SimpleProgressDialog("Export Flightplans for this Airport ...", "Export Flightplans")

            Dim oSW As IO.StreamWriter = New IO.StreamWriter(Me.SaveFileDialog1.FileName)
            Dim obFlightPlan As clsFlightPlan = Nothing
            Dim obFlightPlanLeg As clsFlightPlanLeg = Nothing
            Dim lbxItem As System.Windows.Forms.ListViewItem = Nothing
            Dim lItem As Integer = 0
            For Each lbxItem In Me.lvwFlights.Items
                obFlightPlan = CType(lbxItem.Tag, clsFlightPlan)
                lItem += 1
                obProgress.Progress = CInt(lItem / Me.lvwFlights.Items.Count * 100)

                ' Writes the plan header as comma-separated fields: aircraft ID, registration,
                ' traffic percent followed by "%", the repeat period with enum names such as
                ' "Hr08" rewritten to "8Hr", and IFR/VFR.
                Dim sFlightplan As String = obFlightPlan.AircraftID & "," & obFlightPlan.AircraftRegistration & "," & obFlightPlan.TrafficPercent.ToString & "%," & obFlightPlan.RepeatPeriod.ToString.Replace("Hr01", "1Hr").Replace("Hr02", "2Hr").Replace("Hr04", "4Hr").Replace("Hr06", "6Hr").Replace("Hr08", "8Hr").Replace("Hr12", "12Hr").Replace("Hr24", "24Hr") & "," & obFlightPlan.IFRVFR.ToString
                For Each obFlightPlanLeg In obFlightPlan.FlightLegs
                    ' For weekly plans, each time is prefixed with its day number and "/"; other
                    ' plans get the times alone. Each leg then adds its altitude, "R" when the
                    ' call uses the registration and "F" otherwise, its flight number and its
                    ' destination. The times use the current culture's long time format.
                    If (obFlightPlan.RepeatPeriod = clsFlightPlan.eRepeatPeriod.Week) Then
                        sFlightplan &= "," & CInt(obFlightPlanLeg.DepartureDay).ToString & "/" & obFlightPlanLeg.DepartureTime.ToLongTimeString & "," & CInt(obFlightPlanLeg.ArrivalDay).ToString & "/" & obFlightPlanLeg.ArrivalTime.ToLongTimeString & "," & obFlightPlanLeg.Altitude.ToString & "," & CStr(IIf(obFlightPlanLeg.AircraftCall = clsFlightPlanLeg.eAircraftCall.AircraftRegistration, "R", "F")) & "," & obFlightPlanLeg.FlightNumber.ToString & "," & obFlightPlanLeg.DestinationAirport
                    Else
                        sFlightplan &= "," & obFlightPlanLeg.DepartureTime.ToLongTimeString & "," & obFlightPlanLeg.ArrivalTime.ToLongTimeString & "," & obFlightPlanLeg.Altitude.ToString & "," & CStr(IIf(obFlightPlanLeg.AircraftCall = clsFlightPlanLeg.eAircraftCall.AircraftRegistration, "R", "F")) & "," & obFlightPlanLeg.FlightNumber.ToString & "," & obFlightPlanLeg.DestinationAirport
                    End If
                Next obFlightPlanLeg
                oSW.WriteLine(sFlightplan)
            Next lbxItem
            oSW.Close()
            obProgress.Close()
        End If
        ' Runs whether or not the user saved. It resets the current directory to the program's
        ' folder, because the save dialog can change it.
        ChDir(System.IO.Path.GetDirectoryName(Application.ExecutablePath))
    End Sub

    ''' <summary>
    ''' Opens the arrivals/departures dialog modally with the same traffic and airport objects; the
    ''' list is not refreshed afterwards.
    ''' </summary>
    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Dim frmArrivalsDepartures As frmArrivalsDepartures = New frmArrivalsDepartures(Me.pobTraffic, Me.pobAirport)
        frmArrivalsDepartures.ShowDialog()
    End Sub

    ''' <summary>
    ''' Double-click runs the edit action only while its menu item is enabled.
    ''' </summary>
    Private Sub lvwFlights_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwFlights.DoubleClick
        If (Me.MenuItem5.Enabled) Then
            Me.MenuItem5_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' After OK, every leg destination equal to the dialog's Source is replaced by its Destination
    ''' in each selected plan. A plan whose only legs into this airport are renamed drops out of the
    ''' list on reload.
    ''' </summary>
    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        Dim frmNameAirports As frmNameAirports = New frmNameAirports(Me.pobTraffic)
        If (frmNameAirports.ShowDialog() = DialogResult.OK) Then
            Dim obFlightPlan As clsFlightPlan = Nothing
            Dim obSelectedPlan As clsFlightPlan = Nothing
            Dim obFlightPlanLeg As clsFlightPlanLeg = Nothing

            Dim lFlight As Integer = 0
            For lFlight = 0 To Me.lvwFlights.SelectedItems.Count - 1
                obSelectedPlan = CType(Me.lvwFlights.SelectedItems(lFlight).Tag, clsFlightPlan)
                obFlightPlan = Nothing
                obFlightPlanLeg = Nothing

                ' "Is" compares references, so only the exact plan object stored in the row's Tag
                ' matches. The search stops after that first match.
                For Each obFlightPlan In Me.pobTraffic.FlightPlans
                    If obFlightPlan Is obSelectedPlan Then
                        For Each obFlightPlanLeg In obFlightPlan.FlightLegs
                            If obFlightPlanLeg.DestinationAirport = frmNameAirports.Source Then
                                obFlightPlanLeg.DestinationAirport = frmNameAirports.Destination
                            End If
                        Next
                        Exit For
                    End If
                Next
            Next lFlight
            Me.frmFlightPlans_Load(sender, e)
        End If
    End Sub
End Class
