' A dialog that edits one leg of a flight plan. The constructor stores the traffic object and
' repeat period, shows the weekday controls only for weekly plans, and seeds the mode list and a
' random altitude and flight number. Check runs after each edit and enables Save only when every
' input passes. Setting FlightLeg loads an existing leg into the controls, and Save writes the
' controls back into that leg, or into a new one, then closes with OK. FlightLeg should be set
' after construction, because penRepeat decides which controls its setter fills.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Partial Public Class frmFlightLeg

    Public Sub New(ByRef obTraffic As clsTraffic, ByVal enRepeat As clsFlightPlan.eRepeatPeriod)

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        pobTraffic = obTraffic
        penRepeat = enRepeat

        ' Weekly plans need a departure day as well as a time, so the day controls appear only for
        ' the Week period.
        Select Case penRepeat
            Case clsFlightPlan.eRepeatPeriod.Week
                cboDeparture.Show()
                txtArrivalDay.Show()
            Case Else
                cboDeparture.Hide()
                txtArrivalDay.Hide()
            End Select

        ' The list order matters: the FlightLeg setter and cmdSave_Click treat SelectedIndex and
        ' DepartureDay as the same number.
        cboDeparture.Items.Add(clsFlightPlanLeg.eWeekDay.Sunday.ToString)
        cboDeparture.Items.Add(clsFlightPlanLeg.eWeekDay.Monday.ToString)
        cboDeparture.Items.Add(clsFlightPlanLeg.eWeekDay.Tuesday.ToString)
        cboDeparture.Items.Add(clsFlightPlanLeg.eWeekDay.Wednesday.ToString)
        cboDeparture.Items.Add(clsFlightPlanLeg.eWeekDay.Thursday.ToString)
        cboDeparture.Items.Add(clsFlightPlanLeg.eWeekDay.Friday.ToString)
        cboDeparture.Items.Add(clsFlightPlanLeg.eWeekDay.Saturday.ToString)
        cboDeparture.SelectedIndex = 0

        ' Index 0 is AircraftRegistration, which the FlightLeg setter relies on when it picks
        ' index 0 or 1.
        cboMode.Items.Add(clsFlightPlanLeg.eAircraftCall.AircraftRegistration)
        cboMode.Items.Add(clsFlightPlanLeg.eAircraftCall.AirlineNameFlightNumber)
        cboMode.SelectedIndex = 0

        VB.Randomize()
        ' Rnd returns a value in [0,1), so after rounding the altitude falls between 120 and 520
        ' and the flight number between 0 and 9999.
        txtAltitude.Text = CInt((VB.Rnd() * 400) + 120)
        txtFlight.Text = CInt(VB.Rnd() * 9999)

    End Sub

#Region " CreateObjects  "
    Private pobTraffic As clsTraffic = Nothing
#End Region

#Region " Class Variables "
    Private pobFlightLeg As clsFlightPlanLeg = Nothing
    Private penRepeat As clsFlightPlan.eRepeatPeriod = clsFlightPlan.eRepeatPeriod.Hr24
#End Region

#Region " Form Events "

    Private Sub cmdSelectAirport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelectAirport.Click

        Dim obFrm As frmSelectAirPort = New frmSelectAirPort(pobTraffic)

        If obFrm.ShowDialog = Windows.Forms.DialogResult.OK Then

            txtAirport.Text = obFrm.AirportItem.ICAOCode
            ' txtAirport has no TextChanged handler, so validation is rerun here after an airport
            ' is picked.
            Call Check()

        End If

    End Sub

    Private Sub Check()

        Dim flg As Boolean = (txtAirport.Text.Length > 0)
        If flg Then flg = IsDate(txtDeparture.Text)
        If flg Then flg = IsNumeric(txtAltitude.Text)
        If flg Then flg = IsNumeric(txtFlight.Text)
        ' For periods other than Week, the enum's numeric value is used as an hour limit, and the
        ' departure hour must be below it.
        If flg And (penRepeat <> clsFlightPlan.eRepeatPeriod.Week) Then flg = (CDate(txtDeparture.Text).Hour < penRepeat)

        cmdSave.Enabled = flg

    End Sub

    Private Sub frmFlightLeg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Call Check()

    End Sub

    Private Sub txtDeparture_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDeparture.TextChanged

        Call Check()

        If IsDate(txtDeparture.Text) Then

            ' The arrival shown is always five minutes after departure. It is for display only,
            ' because cmdSave_Click does not read txtArrival.
            txtArrival.Text = CDate(txtDeparture.Text).AddMinutes(5).ToLongTimeString

        End If

    End Sub

    Private Sub txtAltitude_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAltitude.TextChanged
        Call Check()
    End Sub

    Private Sub txtFlight_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFlight.TextChanged
        Call Check()
    End Sub

    Public Property FlightLeg() As clsFlightPlanLeg
        Get
            Return pobFlightLeg
        End Get
        Set(ByVal Val As clsFlightPlanLeg)

            ' Val must not be Nothing, since its members are read straight away.
            pobFlightLeg = Val

            txtAirport.Text = pobFlightLeg.DestinationAirport
            txtDeparture.Text = pobFlightLeg.DepartureTime.ToLongTimeString
            If penRepeat = clsFlightPlan.eRepeatPeriod.Week Then
                cboDeparture.SelectedIndex = pobFlightLeg.DepartureDay
                txtArrivalDay.Text = pobFlightLeg.ArrivalDay.ToString
            End If
            txtArrival.Text = pobFlightLeg.ArrivalTime.ToLongTimeString
            txtFlight.Text = pobFlightLeg.FlightNumber
            txtAltitude.Text = pobFlightLeg.Altitude
            cboMode.SelectedIndex = IIf(pobFlightLeg.AircraftCall = clsFlightPlanLeg.eAircraftCall.AircraftRegistration, 0, 1)

            Call Check()

        End Set
    End Property

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        ' When no leg was supplied through FlightLeg, the dialog creates a new one, which the
        ' caller reads back after OK.
        If pobFlightLeg Is Nothing Then
            pobFlightLeg = New clsFlightPlanLeg
        End If

        pobFlightLeg.AircraftCall = IIf(cboMode.Text = clsFlightPlanLeg.eAircraftCall.AircraftRegistration.ToString, clsFlightPlanLeg.eAircraftCall.AircraftRegistration, clsFlightPlanLeg.eAircraftCall.AirlineNameFlightNumber)

        ' These CInt and CDate conversions rely on Check, which enables Save only after IsNumeric
        ' and IsDate pass. A fractional number is rounded.
        pobFlightLeg.Altitude = CInt(txtAltitude.Text)

        If penRepeat = clsFlightPlan.eRepeatPeriod.Week Then
            pobFlightLeg.DepartureDay = cboDeparture.SelectedIndex
        Else
            ' Non-weekly legs store None, so no stale day is kept from an earlier weekly edit.
            pobFlightLeg.DepartureDay = clsFlightPlanLeg.eWeekDay.None
        End If

        pobFlightLeg.DepartureTime = CDate(txtDeparture.Text)
        pobFlightLeg.DestinationAirport = txtAirport.Text
        pobFlightLeg.FlightNumber = CInt(txtFlight.Text)

        ' Setting DialogResult makes the caller's ShowDialog return OK. That is the signal that
        ' FlightLeg holds the saved values.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

#End Region

End Class
