Imports MiveVia.Dialogs
Imports System.IO
Imports System.Math
Imports System.ComponentModel
Imports Microsoft.Win32

Public Class frmFlightPlan
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' The traffic object is kept because the aircraft combo, the FlightPlan setter, Save and
    ''' LoadArrivalTimes all look up aircraft in it. Combo entries are titles with double quotes
    ''' removed, and every later lookup compares against that stripped form.
    ''' </summary>
    Public Sub New(ByRef obTraffic As clsTraffic)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        pobTraffic = obTraffic

        For Each lobAircraft As clsAircraft In pobTraffic.Aircrafts
            cboAircraft.Items.Add(lobAircraft.Title.Replace("""", ""))
        Next

        ' Defaults are the first aircraft, repeat index 6 (the index the FlightPlan setter uses
        ' for Hr24) and the first IFR/VFR entry. Check runs with an empty list, so Save starts
        ' disabled.
        cboAircraft.SelectedIndex = 0
        cboRepeat.SelectedIndex = 6
        cboIFRVFR.SelectedIndex = 0
        Check()
    End Sub

#End Region

    ''' <summary>
    ''' Null until FlightPlan is assigned or Save creates a plan; Save writes into this same object.
    ''' </summary>
    Private pobFlightPlan As clsFlightPlan = Nothing
    Private pobTraffic As clsTraffic = Nothing

    Public Property FlightPlan() As clsFlightPlan
        Get
            Return pobFlightPlan
        End Get
        Set(ByVal Value As clsFlightPlan)
            ' Loading a plan needs pobTraffic, so it works only after construction. The aircraft
            ' whose ID matches is selected by its stripped title; if no ID matches, the current
            ' selection stays.
            pobFlightPlan = Value

            Dim lobAircraft As clsAircraft = Nothing
            For Each lobAircraft In pobTraffic.Aircrafts
                If lobAircraft.ID = pobFlightPlan.AircraftID Then
                    cboAircraft.SelectedIndex = cboAircraft.Items.IndexOf(lobAircraft.Title.Replace("""", ""))
                End If
            Next

            txtRegistration.Text = pobFlightPlan.AircraftRegistration
            ' IFR maps to index 0 and anything else to 1, the same order Save reads back through
            ' SelectedIndex.
            cboIFRVFR.SelectedIndex = IIf(pobFlightPlan.IFRVFR = clsFlightPlan.eIFRVFR.IFR, 0, 1)
            ' These indices must follow the combo's item order, because GetRepeatPeriod maps back
            ' by the item's text. A period not listed here leaves the selection unchanged.
            Select Case pobFlightPlan.RepeatPeriod
                Case clsFlightPlan.eRepeatPeriod.Hr01
                    cboRepeat.SelectedIndex = 0
                Case clsFlightPlan.eRepeatPeriod.Hr02
                    cboRepeat.SelectedIndex = 1
                Case clsFlightPlan.eRepeatPeriod.Hr04
                    cboRepeat.SelectedIndex = 2
                Case clsFlightPlan.eRepeatPeriod.Hr06
                    cboRepeat.SelectedIndex = 3
                Case clsFlightPlan.eRepeatPeriod.Hr08
                    cboRepeat.SelectedIndex = 4
                Case clsFlightPlan.eRepeatPeriod.Hr12
                    cboRepeat.SelectedIndex = 5
                Case clsFlightPlan.eRepeatPeriod.Hr24
                    cboRepeat.SelectedIndex = 6
                Case clsFlightPlan.eRepeatPeriod.Week
                    cboRepeat.SelectedIndex = 7
            End Select
            updPercent.Value = pobFlightPlan.TrafficPercent
            ' The list is rebuilt from the plan's legs, then Check recomputes the arrival times
            ' and the Save state.
            UpdateListview()
            Check()
        End Set
    End Property

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK

        ' A plan is created only when none was assigned, so editing changes the object the caller
        ' passed in.
        If pobFlightPlan Is Nothing Then
            pobFlightPlan = New clsFlightPlan()
        End If

        ' Stops at the first aircraft whose quote-stripped title equals the combo text.
        Dim lobAircraft As clsAircraft = Nothing
        For Each lobAircraft In pobTraffic.Aircrafts
            If lobAircraft.Title.Replace("""", "") = cboAircraft.Text Then
                Exit For
            End If
        Next

        pobFlightPlan.AircraftID = lobAircraft.ID
        pobFlightPlan.AircraftRegistration = txtRegistration.Text
        ' The combo index is stored directly as the enum value, relying on index 0 being IFR, as
        ' in the setter.
        pobFlightPlan.IFRVFR = cboIFRVFR.SelectedIndex
        pobFlightPlan.RepeatPeriod = GetRepeatPeriod()
        pobFlightPlan.TrafficPercent = updPercent.Value
        ' Legs are rebuilt in list order, growing the array by one slot per item. With three
        ' items, ReDim runs with bounds 0, 1 and 2. An empty list would leave FlightLegs Nothing.
        pobFlightPlan.FlightLegs = Nothing
        Dim I As Integer = 0
        For I = 0 To lvwFlights.Items.Count - 1
            If pobFlightPlan.FlightLegs Is Nothing Then
                ReDim Preserve pobFlightPlan.FlightLegs(0)
            Else
                ReDim Preserve pobFlightPlan.FlightLegs(pobFlightPlan.FlightLegs.GetUpperBound(0) + 1)
            End If
            pobFlightPlan.FlightLegs(pobFlightPlan.FlightLegs.GetUpperBound(0)) = DirectCast(lvwFlights.Items(I).Tag, clsFlightPlanLeg)
        Next
        ' Sorting uses clsFlightPlanLeg's own comparison, so the stored order can differ from the
        ' order shown in the list. Save is enabled only with at least two legs, so the array is
        ' filled here.
        Array.Sort(pobFlightPlan.FlightLegs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Save is enabled only with at least two legs, a non-empty registration and, for a weekly
    ''' plan, a departure day other than None on every leg. The arrival-time refresh runs only once
    ''' the first two conditions hold, so incomplete plans skip the external tools. The progress
    ''' message stays up until the end, covering the tool runs.
    ''' </summary>
    Private Sub Check()
        Dim lobProgress As New SimpleMessageDialog("Calculate current flight times", "Calculating")
        Dim lfbEnable As Boolean = (lvwFlights.Items.Count > 1)
        If lfbEnable Then lfbEnable = (txtRegistration.Text.Length > 0)
        If lfbEnable Then LoadArrivalTimes()
        If lfbEnable Then
            Dim I As Integer = 0
            For I = 0 To lvwFlights.Items.Count - 1
                ' The period is read again on each pass. For any period other than Week, the loop
                ' leaves lfbEnable true.
                If GetRepeatPeriod() = clsFlightPlan.eRepeatPeriod.Week Then
                    lfbEnable = (DirectCast(lvwFlights.Items(I).Tag, clsFlightPlanLeg).DepartureDay <> clsFlightPlanLeg.eWeekDay.None)
                    If Not lfbEnable Then Exit For
                End If
            Next
        End If
        cmdSave.Enabled = lfbEnable
        lobProgress.Close()
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        ' Check runs even when the leg dialog is cancelled. Columns are departure, arrival,
        ' altitude, call, flight number and destination. cmdEdit_Click and UpdateListview rely on
        ' the same subitem indices.
        Dim lofrmFlightLeg As New frmFlightLeg(pobTraffic, GetRepeatPeriod)
        If lofrmFlightLeg.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim lobListItem As New ListViewItem()

            If GetRepeatPeriod() = clsFlightPlan.eRepeatPeriod.Week Then
                ' Weekly plans show "time/day number". A departure day whose enum value is 3
                ' appears as the long time string followed by "/3".
                lobListItem.Text = lofrmFlightLeg.FlightLeg.DepartureTime.ToLongTimeString() + "/" + CInt(lofrmFlightLeg.FlightLeg.DepartureDay).ToString()
                lobListItem.SubItems.Add(lofrmFlightLeg.FlightLeg.ArrivalTime.ToLongTimeString() + "/" + CInt(lofrmFlightLeg.FlightLeg.ArrivalDay).ToString())
            Else
                lobListItem.Text = lofrmFlightLeg.FlightLeg.DepartureTime.ToLongTimeString()
                lobListItem.SubItems.Add(lofrmFlightLeg.FlightLeg.ArrivalTime.ToLongTimeString())
            End If

            lobListItem.SubItems.Add(lofrmFlightLeg.FlightLeg.Altitude)
            lobListItem.SubItems.Add(lofrmFlightLeg.FlightLeg.AircraftCall.ToString())
            lobListItem.SubItems.Add(lofrmFlightLeg.FlightLeg.FlightNumber)
            lobListItem.SubItems.Add(lofrmFlightLeg.FlightLeg.DestinationAirport)

            lobListItem.Tag = lofrmFlightLeg.FlightLeg

            lvwFlights.Items.Add(lobListItem)
        End If
        Check()
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        If lvwFlights.FocusedItem Is Nothing Then
            MsgBox("Please select first a Flightleg!", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly)
        Else
            ' The focused item's leg is handed to the leg dialog. On OK, subitems 1 to 5 are
            ' rewritten in place and the item is re-tagged with the dialog's leg.
            Dim lofrmFlightLeg As New frmFlightLeg(pobTraffic, GetRepeatPeriod)
            lofrmFlightLeg.FlightLeg = DirectCast(lvwFlights.FocusedItem.Tag, clsFlightPlanLeg)
            If lofrmFlightLeg.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim lobListItem As ListViewItem = lvwFlights.FocusedItem

                If GetRepeatPeriod() = clsFlightPlan.eRepeatPeriod.Week Then
                    lobListItem.Text = lofrmFlightLeg.FlightLeg.DepartureTime.ToLongTimeString() + "/" + CInt(lofrmFlightLeg.FlightLeg.DepartureDay).ToString()
                    lobListItem.SubItems(1).Text = lofrmFlightLeg.FlightLeg.ArrivalTime.ToLongTimeString() + "/" + CInt(lofrmFlightLeg.FlightLeg.ArrivalDay).ToString()
                Else
                    lobListItem.Text = lofrmFlightLeg.FlightLeg.DepartureTime.ToLongTimeString()
                    lobListItem.SubItems(1).Text = lofrmFlightLeg.FlightLeg.ArrivalTime.ToLongTimeString()
                End If

                lobListItem.SubItems(2).Text = lofrmFlightLeg.FlightLeg.Altitude
                lobListItem.SubItems(3).Text = lofrmFlightLeg.FlightLeg.AircraftCall.ToString()
                lobListItem.SubItems(4).Text = lofrmFlightLeg.FlightLeg.FlightNumber
                lobListItem.SubItems(5).Text = lofrmFlightLeg.FlightLeg.DestinationAirport

                lobListItem.Tag = lofrmFlightLeg.FlightLeg
            End If
            Check()
        End If
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Dim i As Integer = 0
        ' Removes from the last selected item to the first, so no removal shifts the positions of
        ' selected items not yet visited.
        For i = lvwFlights.SelectedItems.Count - 1 To 0 Step -1
            lvwFlights.Items.RemoveAt(lvwFlights.SelectedItems(i).Index)
        Next
        Check()
    End Sub

    Private Sub UpdateListview()
        ' The time format follows the plan's stored repeat period, not the combo. The only caller,
        ' the FlightPlan setter, has just set the combo from that same period.
        lvwFlights.Items.Clear()
        For Each lobFlightLeg As clsFlightPlanLeg In pobFlightPlan.FlightLegs
            Dim lobListItem As New ListViewItem()
            If pobFlightPlan.RepeatPeriod = clsFlightPlan.eRepeatPeriod.Week Then
                lobListItem.Text = lobFlightLeg.DepartureTime.ToLongTimeString() + "/" + CInt(lobFlightLeg.DepartureDay).ToString()
                lobListItem.SubItems.Add(lobFlightLeg.ArrivalTime.ToLongTimeString() + "/" + CInt(lobFlightLeg.ArrivalDay).ToString())
            Else
                lobListItem.Text = lobFlightLeg.DepartureTime.ToLongTimeString()
                lobListItem.SubItems.Add(lobFlightLeg.ArrivalTime.ToLongTimeString())
            End If
            lobListItem.SubItems.Add(lobFlightLeg.Altitude)
            lobListItem.SubItems.Add(lobFlightLeg.AircraftCall.ToString())
            lobListItem.SubItems.Add(lobFlightLeg.FlightNumber)
            lobListItem.SubItems.Add(lobFlightLeg.DestinationAirport)
            lobListItem.Tag = lobFlightLeg
            lvwFlights.Items.Add(lobListItem)
        Next
    End Sub

    Private Sub lvwFlights_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwFlights.SelectedIndexChanged
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Function GetRepeatPeriod() As clsFlightPlan.eRepeatPeriod
        ' Maps the combo's display text to the enum. Text that matches no case reaches End
        ' Function and returns the enum's default (zero) value.
        Select Case cboRepeat.Text
            Case "01Hr"
                Return clsFlightPlan.eRepeatPeriod.Hr01
            Case "02Hr"
                Return clsFlightPlan.eRepeatPeriod.Hr02
            Case "04Hr"
                Return clsFlightPlan.eRepeatPeriod.Hr04
            Case "06Hr"
                Return clsFlightPlan.eRepeatPeriod.Hr06
            Case "08Hr"
                Return clsFlightPlan.eRepeatPeriod.Hr08
            Case "12Hr"
                Return clsFlightPlan.eRepeatPeriod.Hr12
            Case "24Hr"
                Return clsFlightPlan.eRepeatPeriod.Hr24
            Case "WEEK"
                Return clsFlightPlan.eRepeatPeriod.Week
        End Select
    End Function

    Private Sub frmFlightPlan_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    Private Sub cmdUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUp.Click
        Dim item As ListViewItem = lvwFlights.FocusedItem
        If item Is Nothing Then Exit Sub
        ' The index is captured before Remove, because a removed item has no position. Reinserting
        ' at index - 1, then reselecting and refocusing the item, lets repeated clicks keep moving
        ' the same item. The first item does not move.
        Dim index As Integer = item.Index
        If item.Index > 0 Then
            lvwFlights.Items.Remove(item)
            lvwFlights.Items.Insert(index - 1, item)
            lvwFlights.SelectedItems.Clear()
            item.Selected = True
            item.Focused = True
        End If
        Check()
    End Sub

    Private Sub cmdDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDown.Click
        Dim item As ListViewItem = lvwFlights.FocusedItem
        If item Is Nothing Then Exit Sub
        Dim index As Integer = item.Index
        ' With [A, B, C] and A focused, Remove gives [B, C] and inserting at 1 gives [B, A, C].
        ' The last item does not move.
        If item.Index < (lvwFlights.Items.Count - 1) Then
            lvwFlights.Items.Remove(item)
            lvwFlights.Items.Insert(index + 1, item)
            lvwFlights.SelectedItems.Clear()
            item.Selected = True
            item.Focused = True
        End If
        Check()
    End Sub

    Private Sub LoadArrivalTimes()
        ' Backs up FlightPlans.txt beside the executable and the traffic.bgl under the install
        ' path read from the registry. It then writes the current form state as the only line of
        ' FlightPlans.txt, runs the tools and copies each leg's arrival field from the re-read
        ' line into the list's arrival column.
        Dim lszTrafficSourceFileName As String = Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), "FlightPlans.txt")
        Dim lszTrafficTempFileName As String = Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), "FlightPlans.sik")
        Dim lobSettings As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Microsoft Games\Flight Simulator\8.0", False)
        Dim lszTrafficBGLFileName As String = Path.Combine(lobSettings.GetValue("EXE Path", ""), "SCENEDB\atc\scenery\traffic.bgl")
        Dim lszTrafficSIKFileName As String = Path.Combine(lobSettings.GetValue("EXE Path", ""), "SCENEDB\atc\scenery\traffic.sik")
        lobSettings.Close()

        ' Both copies overwrite any earlier backup, so each call backs up whatever the files hold
        ' at that moment.
        File.Copy(lszTrafficSourceFileName, lszTrafficTempFileName, True)
        File.Copy(lszTrafficBGLFileName, lszTrafficSIKFileName, True)

        Dim lsrStreamWriter As StreamWriter = Nothing
        Dim lsrStreamReader As StreamReader = Nothing
        Try
            ' False means overwrite: while the tools run, the file holds only this plan's line.
            lsrStreamWriter = New StreamWriter(lszTrafficSourceFileName, False)
            ' A plan of its own, so the plan being edited is left untouched.
            Dim lobFlightPlan As New clsFlightPlan()

            Dim lobAircraft As clsAircraft = Nothing
            For Each lobAircraft In pobTraffic.Aircrafts
                If lobAircraft.Title.Replace("""", "") = cboAircraft.Text Then
                    Exit For
                End If
            Next

            lobFlightPlan.AircraftID = lobAircraft.ID
            lobFlightPlan.AircraftRegistration = txtRegistration.Text
            lobFlightPlan.IFRVFR = cboIFRVFR.SelectedIndex
            lobFlightPlan.RepeatPeriod = GetRepeatPeriod()
            lobFlightPlan.TrafficPercent = updPercent.Value
            lobFlightPlan.FlightLegs = Nothing
            Dim I As Integer = 0
            ' Legs are taken in list order and not sorted, so leg K in the written line matches
            ' list item K when the line is read back.
            For I = 0 To lvwFlights.Items.Count - 1
                If lobFlightPlan.FlightLegs Is Nothing Then
                    ReDim Preserve lobFlightPlan.FlightLegs(0)
                Else
                    ReDim Preserve lobFlightPlan.FlightLegs(lobFlightPlan.FlightLegs.GetUpperBound(0) + 1)
                End If
                lobFlightPlan.FlightLegs(lobFlightPlan.FlightLegs.GetUpperBound(0)) = DirectCast(lvwFlights.Items(I).Tag, clsFlightPlanLeg)
            Next

            ' The fields are aircraft ID, registration, percentage with "%", repeat period and
            ' IFR/VFR name, then six fields per leg. Repeat names are rewritten, so Hr04 becomes
            ' "4Hr", while Week keeps its enum name. Weekly legs put the day number before the
            ' time, the reverse of the list's display. The call field is "R" for registration and
            ' "F" otherwise.
            Dim lszFlightPlan As String = lobFlightPlan.AircraftID + "," + _
                                        lobFlightPlan.AircraftRegistration + "," + _
                                        lobFlightPlan.TrafficPercent.ToString() + "%," + _
                                        lobFlightPlan.RepeatPeriod.ToString().Replace("Hr01", "1Hr").Replace("Hr02", "2Hr").Replace("Hr04", "4Hr").Replace("Hr06", "6Hr").Replace("Hr08", "8Hr").Replace("Hr12", "12Hr").Replace("Hr24", "24Hr") + "," + _
                                        lobFlightPlan.IFRVFR.ToString()
            Dim lobFlightPlanLeg As clsFlightPlanLeg = Nothing
            For Each lobFlightPlanLeg In lobFlightPlan.FlightLegs
                If lobFlightPlan.RepeatPeriod = clsFlightPlan.eRepeatPeriod.Week Then
                    lszFlightPlan += "," + CInt(lobFlightPlanLeg.DepartureDay).ToString() + "/" + lobFlightPlanLeg.DepartureTime.ToLongTimeString() + "," + CInt(lobFlightPlanLeg.ArrivalDay).ToString() + "/" + lobFlightPlanLeg.ArrivalTime.ToLongTimeString() + "," + lobFlightPlanLeg.Altitude.ToString() + "," + CType(IIf(lobFlightPlanLeg.AircraftCall = clsFlightPlanLeg.eAircraftCall.AircraftRegistration, "R", "F"), String) + "," + lobFlightPlanLeg.FlightNumber.ToString() + "," + lobFlightPlanLeg.DestinationAirport
                Else
                    lszFlightPlan += "," + lobFlightPlanLeg.DepartureTime.ToLongTimeString() + "," + lobFlightPlanLeg.ArrivalTime.ToLongTimeString() + "," + lobFlightPlanLeg.Altitude.ToString() + "," + CType(IIf(lobFlightPlanLeg.AircraftCall = clsFlightPlanLeg.eAircraftCall.AircraftRegistration, "R", "F"), String) + "," + lobFlightPlanLeg.FlightNumber.ToString() + "," + lobFlightPlanLeg.DestinationAirport
                End If
            Next
            lsrStreamWriter.WriteLine(lszFlightPlan)

            lsrStreamWriter.Close()
            Shell(Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), "TCompiler.exe") + " /np", AppWinStyle.MinimizedNoFocus, True)
            Shell(Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), "TDecompiler.exe") + " /np", AppWinStyle.MinimizedNoFocus, True)

            lsrStreamReader = New StreamReader(lszTrafficSourceFileName)
            ' Header fields take indices 0 to 4 and each leg takes six fields starting at 5, so
            ' leg K's arrival sits at 6 + 6K. With two legs, J visits 6 and 12. Only the arrival
            ' cell text changes; the leg objects in Tag keep their own ArrivalTime.
            Dim lvarRowValues() As String = lsrStreamReader.ReadLine().Split(",".ToCharArray)
            Dim J As Integer = 0, K As Integer = 0
            For J = 6 To lvarRowValues.GetUpperBound(0) Step 6
                Dim lclsListItem As ListViewItem = lvwFlights.Items.Item(K)
                lclsListItem.SubItems(1).Text = lvarRowValues(J)
                K += 1
            Next
            lsrStreamReader.Close()
        Finally
            If Not lsrStreamWriter Is Nothing Then lsrStreamWriter.Close()
            If Not lsrStreamReader Is Nothing Then lsrStreamReader.Close()
            ' Restores both files after the arrival times have been read, or when a tool or the
            ' reading failed.
            File.Copy(lszTrafficTempFileName, lszTrafficSourceFileName, True)
            File.Copy(lszTrafficSIKFileName, lszTrafficBGLFileName, True)
        End Try
    End Sub

    Private Sub lvwFlights_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwFlights.DoubleClick
        ' A double-click acts as Edit only while the Edit button is enabled.
        If cmdEdit.Enabled = True Then Call cmdEdit_Click(sender, e)
    End Sub

    Private Sub txtRegistration_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRegistration.Leave
        ' The registration is part of the Save condition, so leaving the box runs Check again.
        Check()
    End Sub
End Class
