' Holds one aircraft type: its ID, its cruise speed and its title, built either empty or from one
' comma-separated text line. Instances sort by ID through IComparable, so arrays of them can be
' passed to Array.Sort.
Option Strict On

Imports System.Drawing
Imports System.Windows.Forms

Public Class clsAircraft
    Implements IComparable

#Region "Declarations"

#Region "Variables"

    'ICAO code for aircraft
    Private ptxID As String = ""

    ' Aircraft title
    Private ptxTitle As String = ""

    ' Cruise speed
    Private pinSpeed As Integer = 0

#End Region

#End Region

#Region "Constructors and startup functions"

    Public Sub New()
        MyBase.New()

    End Sub


    ''' <summary>
    ''' Expects at least three comma-separated fields in the order ID, speed, title, for example
    ''' "ABCD,450,Some Jet". Any commas inside the title split it, and only the text before the
    ''' first of those commas is kept. A speed that is not numeric makes CInt throw.
    ''' </summary>
    Public Sub New(ByRef txLine As String)
        MyBase.New()
        Dim txaValues() As String = txLine.Split(",".ToCharArray)
        Me.ptxID = txaValues(0)
        Me.pinSpeed = CInt(txaValues(1))
        Me.ptxTitle = txaValues(2)

    End Sub


#End Region


#Region "Public Properties"

    Public Property ID() As String
        Get
            Return Me.ptxID
        End Get
        Set(ByVal Value As String)
            Me.ptxID = Value
        End Set
    End Property


    Public Property Title() As String
        Get
            Return Me.ptxTitle
        End Get
        Set(ByVal Value As String)
            Me.ptxTitle = Value
        End Set
    End Property


    Public Property Speed() As Integer
        Get
            Return Me.pinSpeed
        End Get
        Set(ByVal Value As Integer)
            Me.pinSpeed = Value
        End Set
    End Property

#End Region

#Region "Public Methods"

    Public Function CompareTo(ByVal obj As Object) As Integer _
        Implements IComparable.CompareTo
        ' Compares the IDs with the culture-sensitive String.CompareTo. An argument that is not a
        ' clsAircraft fails the cast.
        Return Me.ptxID.CompareTo(CType(obj, clsAircraft).ID)
    End Function

#End Region
End Class
