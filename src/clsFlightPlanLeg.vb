' Describes one leg of a flight plan: departure and arrival times, each with an optional weekday,
' a cruise altitude, how the aircraft is called, a flight number and a destination ICAO code. The
' six-string constructor parses one leg group from a flight plan line. CompareTo orders legs by
' departure day and then by departure time, so a sorted array follows the schedule.
Option Strict On

Imports System.Drawing
Imports System.Windows.Forms

Public Class clsFlightPlanLeg
    Implements IComparable

#Region "Declarations"

#Region "Enumerations"

    Public Enum eWeekDay
        None = -1
        Sunday = 0
        Monday = 1
        Tuesday = 2
        Wednesday = 3
        Thursday = 4
        Friday = 5
        Saturday = 6
    End Enum


    ''' <summary>
    ''' Selects whether the aircraft is called by its registration or by airline name and flight
    ''' number.
    ''' </summary>
    Public Enum eAircraftCall
        AircraftRegistration
        AirlineNameFlightNumber
    End Enum


#End Region

#Region "Variables"

    ' Time of departure
    Private ptiDepartureTime As Date = Nothing

    ' Day of departure
    Private penDepartureDay As eWeekDay = eWeekDay.None

    ' Time of arrival
    Private ptiArrivalTime As Date = Nothing

    ' Day of arrival
    Private penArrivalDay As eWeekDay = eWeekDay.None

    ' Flight altitude
    Private pinAltitude As Integer = 0

    ' Aircraft call, registration or airline name and flight number
    Private penFORR As eAircraftCall = eAircraftCall.AircraftRegistration

    ' Flight Number
    Private pinFlightNumber As Integer = 0

    ' ICAO code for airport
    Private ptxDestinationAirport As String = ""

#End Region

#End Region

#Region "Constructors and startup functions"

    Public Sub New()
        MyBase.New()

    End Sub

    ''' <summary>
    ''' Times are "day/hh:mm" or "hh:mm". txAltitude holds the cruise altitude. txFORR is "F" for a
    ''' call by airline name and flight number, or "R" for a call by registration.
    ''' </summary>
    Public Sub New(ByRef txDepartureTime As String, _
        ByRef txArrivalTime As String, ByRef txAltitude As String, _
        ByRef txFORR As String, ByRef txFlighNumber As String, _
        ByRef txDestinationAirport As String)
        ' A time containing "/" splits into exactly two parts, a day number and a time. Anything
        ' else is read as a time alone, with the day set to None.
        MyBase.New()
        Dim txaValues() As String
        txaValues = txDepartureTime.Split("/".ToCharArray)
        If txaValues.GetUpperBound(0) = 1 Then
            ' TimeValue keeps only the time of day, so legs parsed here all share the same date
            ' part, and comparing them compares clock times.
            Me.ptiDepartureTime = TimeValue(txaValues(1))
            ' The day number is cast without a range check, so a value outside -1 to 6 is stored
            ' as an undefined eWeekDay.
            Me.penDepartureDay = CType( _
                CInt(txaValues(0)), eWeekDay)
        Else
            Me.ptiDepartureTime = TimeValue(txaValues(0))
            Me.penDepartureDay = eWeekDay.None
        End If
        txaValues = txArrivalTime.Split("/".ToCharArray)
        If txaValues.GetUpperBound(0) = 1 Then
            Me.ptiArrivalTime = TimeValue(txaValues(1))
            Me.penArrivalDay = CType( _
                CInt(txaValues(0)), eWeekDay)
        Else
            Me.ptiArrivalTime = TimeValue(txaValues(0))
            Me.penArrivalDay = eWeekDay.None
        End If
        Me.pinAltitude = CInt(txAltitude)
        ' Only "F" and "R" are recognised, case-sensitively. Any other text keeps the default, a
        ' call by registration.
        Select Case txFORR
            Case "F"
                Me.penFORR = eAircraftCall.AirlineNameFlightNumber
            Case "R"
                Me.penFORR = eAircraftCall.AircraftRegistration
        End Select
        ' CInt throws on non-numeric text, so the flight number field must hold a number even for
        ' legs that are called by registration.
        Me.pinFlightNumber = CInt(txFlighNumber)
        Me.ptxDestinationAirport = txDestinationAirport

    End Sub


#End Region

#Region "Public Properties"

    Public Property DepartureTime() As Date
        Get
            Return Me.ptiDepartureTime
        End Get
        Set(ByVal Value As Date)
            Me.ptiDepartureTime = Value
        End Set
    End Property


    Public Property DepartureDay() As eWeekDay
        Get
            Return Me.penDepartureDay
        End Get
        Set(ByVal Value As eWeekDay)
            Me.penDepartureDay = Value
        End Set
    End Property


    ''' <summary>
    ''' Arrival values can only be set through the constructor.
    ''' </summary>
    Public ReadOnly Property ArrivalTime() As Date
        Get
            Return Me.ptiArrivalTime
        End Get
    End Property


    Public ReadOnly Property ArrivalDay() As eWeekDay
        Get
            Return Me.penArrivalDay
        End Get
    End Property


    Public Property Altitude() As Integer
        Get
            Return Me.pinAltitude
        End Get
        Set(ByVal Value As Integer)
            Me.pinAltitude = Value
        End Set
    End Property


    Public Property AircraftCall() As eAircraftCall
        Get
            Return Me.penFORR
        End Get
        Set(ByVal Value As eAircraftCall)
            Me.penFORR = Value
        End Set
    End Property


    Public Property FlightNumber() As Integer
        Get
            Return Me.pinFlightNumber
        End Get
        Set(ByVal Value As Integer)
            Me.pinFlightNumber = Value
        End Set
    End Property


    Public Property DestinationAirport() As String
        Get
            Return Me.ptxDestinationAirport
        End Get
        Set(ByVal Value As String)
            Me.ptxDestinationAirport = Value
        End Set
    End Property

#End Region

#Region "Public Methods"
    ''' <summary>
    ''' Orders legs by departure day, then by departure time. None (-1) sorts before Sunday (0). For
    ''' example, a leg on day 1 at 06:00 sorts after a leg on day 0 at 22:00.
    ''' </summary>
    Public Function CompareTo(ByVal obj As Object) As Integer _
        Implements IComparable.CompareTo
        ' Equal days fall through to the time comparison. The day test compares the other leg
        ' against this one, but only its zero result is used, so the direction does not matter.
        If CType(obj, clsFlightPlanLeg).DepartureDay.CompareTo( _
            DepartureDay) = 0 Then
            Return DepartureTime.CompareTo( _
                CType(obj, clsFlightPlanLeg).DepartureTime)
        Else
            Return DepartureDay.CompareTo( _
               CType(obj, clsFlightPlanLeg).DepartureDay)
        End If
    End Function

#End Region

End Class
