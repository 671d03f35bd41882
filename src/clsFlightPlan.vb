' Describes one recurring flight schedule for an aircraft: its ID and registration, the share of
' that aircraft's traffic that flies it, how often it repeats, its flight rules and an ordered
' array of legs. The line constructor parses five header fields and then one six-field group for
' each leg. A plan with no legs keeps pcoLegs as Nothing, both after construction and after
' RemoveLeg deletes the last leg. FlightCruises and TimeOfStops build display strings from the
' legs. They treat the last leg's destination as the starting airport of the rotation.
Option Strict On

Imports System.Drawing
Imports System.Windows.Forms

Public Class clsFlightPlan
#Region "Declarations"

#Region "Enumerations"

    Public Enum eIFRVFR
        IFR = 0
        VFR
    End Enum


    ''' <summary>
    ''' Each value is the repeat interval in hours, which TimeOfStops relies on to compute the end
    ''' of the cycle. Week is 0, so a weekly plan needs its own branch.
    ''' </summary>
    Public Enum eRepeatPeriod
        Hr01 = 1
        Hr02 = 2
        Hr04 = 4
        Hr06 = 6
        Hr08 = 8
        Hr12 = 12
        Hr24 = 24
        Week = 0
    End Enum


#End Region


#Region "Variables"

    ' Flight legs
    Private pcoLegs() As clsFlightPlanLeg = Nothing

    ' Aircraft ICAO
    Private ptxAircraftID As String = ""

    ' Aircraft registration
    Private ptxAircraftRegistration As String = ""

    ' Percentage of aircraft ID traffic flying this flight path, 0 through 100
    Private pdbTrafficPercent As Double = 100

    ' How often this flight is repeated, in hours
    Private penRepeatPeriod As eRepeatPeriod = eRepeatPeriod.Hr01

    ' Flight rules, IFR or VFR
    Private penIFRVFR As eIFRVFR = eIFRVFR.IFR

#End Region

#End Region

#Region "Constructors and startup functions"

    Public Sub New()
        MyBase.New()

    End Sub


    ''' <summary>
    ''' The fields are: aircraft ID, registration, percent (for example "50%"), repeat period,
    ''' IFR/VFR, then legs. The percent is not clamped here, unlike the TrafficPercent setter.
    ''' </summary>
    Public Sub New(ByRef txLine As String)
        MyBase.New()
        Dim inPos As Integer
        Dim txaValues() As String = txLine.Split(",".ToCharArray)
        Me.ptxAircraftID = txaValues(0)
        Me.ptxAircraftRegistration = txaValues(1)
        Me.pdbTrafficPercent = CDbl(txaValues(2).Replace("%", ""))
        ' The period text is upper-cased, so "12hr" matches. Unrecognised text leaves the default
        ' of Hr01.
        Select Case UCase(txaValues(3))
            Case "1HR"
                Me.penRepeatPeriod = eRepeatPeriod.Hr01
            Case "2HR"
                Me.penRepeatPeriod = eRepeatPeriod.Hr02
            Case "4HR"
                Me.penRepeatPeriod = eRepeatPeriod.Hr04
            Case "6HR"
                Me.penRepeatPeriod = eRepeatPeriod.Hr06
            Case "8HR"
                Me.penRepeatPeriod = eRepeatPeriod.Hr08
            Case "12HR"
                Me.penRepeatPeriod = eRepeatPeriod.Hr12
            Case "24HR"
                Me.penRepeatPeriod = eRepeatPeriod.Hr24
            Case "WEEK"
                Me.penRepeatPeriod = eRepeatPeriod.Week
        End Select
        ' This match is case-sensitive, and any other text leaves the default of IFR.
        Select Case txaValues(4)
            Case "IFR"
                Me.penIFRVFR = eIFRVFR.IFR
            Case "VFR"
                Me.penIFRVFR = eIFRVFR.VFR
        End Select
        inPos = 0
        ' Each leg takes six consecutive fields starting at index 5. With 17 fields (upper bound
        ' 16), inPos is 5 and then 11, which gives two legs. The array grows by one element per
        ' leg.
        For inPos = 5 To txaValues.GetUpperBound(0) Step 6
            If pcoLegs Is Nothing Then
                ReDim Preserve pcoLegs(0)
            Else
                ReDim Preserve pcoLegs(pcoLegs.GetUpperBound(0) + 1)
            End If
            pcoLegs(pcoLegs.GetUpperBound(0)) = New clsFlightPlanLeg( _
                txaValues(inPos), _
                txaValues(inPos + 1), _
                txaValues(inPos + 2), _
                txaValues(inPos + 3), _
                txaValues(inPos + 4), _
                txaValues(inPos + 5))
        Next inPos


    End Sub


#End Region


#Region "Public Properties"

    Public Property AircraftID() As String
        Get
            Return Me.ptxAircraftID
        End Get
        Set(ByVal Value As String)
            Me.ptxAircraftID = Value
        End Set
    End Property


    Public Property AircraftRegistration() As String
        Get
            Return Me.ptxAircraftRegistration
        End Get
        Set(ByVal Value As String)
            Me.ptxAircraftRegistration = Value
        End Set
    End Property


    Public Property TrafficPercent() As Double
        Get
            Return Me.pdbTrafficPercent
        End Get
        Set(ByVal Value As Double)
            ' Clamps the value to 0 through 100, so 150 is stored as 100 and -5 as 0.
            Me.pdbTrafficPercent = Math.Max( _
                Math.Min(Value, 100), 0)
        End Set
    End Property


    Public Property RepeatPeriod() As eRepeatPeriod
        Get
            Return Me.penRepeatPeriod
        End Get
        Set(ByVal Value As eRepeatPeriod)
            Me.penRepeatPeriod = Value
        End Set
    End Property


    Public Property IFRVFR() As eIFRVFR
        Get
            Return Me.penIFRVFR
        End Get
        Set(ByVal Value As eIFRVFR)
            Me.penIFRVFR = Value
        End Set
    End Property

    Public Property FlightLegs() As clsFlightPlanLeg()
        Get
            Return Me.pcoLegs
        End Get
        Set(ByVal Value() As clsFlightPlanLeg)
            Me.pcoLegs = Value
        End Set
    End Property

    ''' <summary>
    ''' Joins every leg's destination with "-", then prefixes the last leg's destination as the
    ''' origin. For destinations BBBB and AAAA the result is "AAAA-BBBB-AAAA". With no legs it
    ''' returns "".
    ''' </summary>
    Public ReadOnly Property FlightCruises() As String
        Get
            Dim txCruises As String = ""
            Dim fltLeg As clsFlightPlanLeg = Nothing
            If Not pcoLegs Is Nothing Then
                For Each fltLeg In pcoLegs
                    txCruises += "-" + fltLeg.DestinationAirport
                Next
                ' After For Each finishes, fltLeg still refers to the last leg.
                txCruises = fltLeg.DestinationAirport + txCruises
            End If
            Return txCruises
        End Get
    End Property

    ''' <summary>
    ''' Builds a timeline of each stop, starting at 00:00 and ending at the close of the repeat
    ''' cycle. Times use the current culture's short time format. For a 24-hour plan with leg BBBB
    ''' (08:00 to 09:30) and leg AAAA (11:00 to 12:30), the result is "AAAA(00:00-08:00) - BBBB
    ''' (09:30-11:00) - AAAA (12:30-23:59)".
    ''' </summary>
    Public ReadOnly Property TimeOfStops() As String
        Get
            Dim txTimeOfStops As String = ""
            Dim fltLeg As clsFlightPlanLeg = Nothing
            If Not pcoLegs Is Nothing Then
                If Me.penRepeatPeriod = eRepeatPeriod.Week Then
                    For Each fltLeg In pcoLegs
                        txTimeOfStops += fltLeg.DepartureTime.ToShortTimeString & _
                            "/" & CInt(fltLeg.DepartureDay).ToString & ") - " & _
                            fltLeg.DestinationAirport & " (" & _
                            fltLeg.ArrivalTime.ToShortTimeString & "/" & _
                            CInt(fltLeg.ArrivalDay).ToString & "-"
                    Next
                    ' A weekly cycle runs from day 0 at 00:00 to day 6 at 23:59, and every time
                    ' carries its day number.
                    txTimeOfStops = fltLeg.DestinationAirport & "(00:00/0-" & _
                        txTimeOfStops & "23:59/6)"
                Else
                    For Each fltLeg In pcoLegs
                        txTimeOfStops += fltLeg.DepartureTime.ToShortTimeString & _
                            ") - " & fltLeg.DestinationAirport & " (" & _
                            fltLeg.ArrivalTime.ToShortTimeString & "-"
                    Next
                    ' The end hour is the period minus one, so Hr24 gives "23:59" and Hr01 gives
                    ' "0:59".
                    txTimeOfStops = fltLeg.DestinationAirport & "(00:00-" & _
                        txTimeOfStops & CStr(CInt(Me.penRepeatPeriod) - 1) & ":59)"
                End If
            End If
            Return txTimeOfStops
        End Get
    End Property

#End Region

#Region "Public Methods"

    ''' <summary>
    ''' Finds the leg with Array.IndexOf, which here matches by reference because clsFlightPlanLeg
    ''' does not override Equals. Only the first occurrence is removed. Later legs shift down one
    ''' place, and then the array shrinks by one. Removing the only leg sets the array to Nothing
    ''' instead of leaving an empty array.
    ''' </summary>
    Public Sub RemoveLeg(ByRef obj As clsFlightPlanLeg)
        If Not IsNothing(pcoLegs) Then
            Dim inPos As Integer
            inPos = Array.IndexOf(pcoLegs, obj)
            If inPos > -1 Then
                For intCount As Integer = inPos To pcoLegs.GetUpperBound(0) - 1
                    pcoLegs(intCount) = pcoLegs(intCount + 1)
                Next
                If pcoLegs.GetUpperBound(0) = 0 Then
                    pcoLegs = Nothing
                Else
                    ReDim Preserve pcoLegs(pcoLegs.GetUpperBound(0) - 1)
                End If
            End If
        End If
    End Sub

#End Region
End Class
