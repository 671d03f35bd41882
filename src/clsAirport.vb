' Holds one airport: its ICAO code, a latitude and longitude kept as text, and an elevation in
' feet. The display name is looked up in the ICAO.txt text, which each instance stores, so setting
' ICAOCode also refreshes the name. A lookup finds the first occurrence of the code, then reads
' the text between the next "=" and the next CrLf, or the end of the text. If the code is not
' found, the name falls back to the code itself. Instances sort by ICAO code.
Option Strict On

Imports System.Drawing
Imports System.Windows.Forms

Public Class clsAirport
    Implements IComparable

#Region "Declarations"

#Region "Variables"

    'ICAO code for airport
    Private ptxICAOCode As String = ""

    ' Airport name
    Private ptxAirport As String = ""

    'Fix below aircraft when ready to fly
    Private ptxFixLatitude As String = ""

    'Fix below aircraft when ready to fly
    Private ptxFixLongitute As String = ""

    ' Airport elevation (ft)
    Private pinElevation As Integer = 0

    'The ICAO.txt contents
    Private ptxICAOFileText As String = ""

#End Region

#End Region

#Region "Constructors and startup functions"

    Public Sub New(ByRef txICAOFileText As String)
        MyBase.New()
        Me.ptxICAOFileText = txICAOFileText

    End Sub


    ''' <summary>
    ''' The line is "code,latitude,longitude,elevation". inStartPos lets a caller that reads
    ''' airports in file order start each search where the last one ended, instead of at the
    ''' beginning of the text.
    ''' </summary>
    Public Sub New(ByRef txLine As String, ByRef txICAOFileText As String, _
        Optional ByRef inStartPos As Integer = 0)
        MyBase.New()
        Dim txaValues() As String = txLine.Split(",".ToCharArray)
        Me.ptxICAOFileText = txICAOFileText
        Me.ptxICAOCode = txaValues(0)
        ' The search starts at inStartPos first. If the code is not found from there, the whole
        ' text is searched again from the start, so an out-of-order line still resolves.
        Dim inPos As Integer = ptxICAOFileText.IndexOf(ptxICAOCode, inStartPos)
        If inPos < 0 Then
            inPos = ptxICAOFileText.IndexOf(ptxICAOCode)
        End If
        If inPos > -1 Then
            ' The name is the text after the first "=" that follows the match, up to the next
            ' CrLf or the end of the text.
            inPos = ptxICAOFileText.IndexOf("=", inPos)
            Dim inNxtLn As Integer = ptxICAOFileText.IndexOf(ControlChars.CrLf, inPos)
            If inNxtLn < 0 Then inNxtLn = ptxICAOFileText.Length
            ' For the text "ABCD=Some Field, Town" followed by CrLf, "=" is at index 4, so the
            ' name is "Some Field, Town".
            ptxAirport = ptxICAOFileText.Substring(inPos + 1, inNxtLn - (inPos + 1))
            ' ByRef hands the position of the line end back to the caller, so the next airport's
            ' search begins after this entry.
            inStartPos = inNxtLn
        Else
            ' With no match, the name is the code, so AirportName is never empty for a non-empty
            ' code.
            ptxAirport = ptxICAOCode
        End If
        Me.ptxFixLatitude = txaValues(1)
        Me.ptxFixLongitute = txaValues(2)
        Me.pinElevation = CInt(txaValues(3))
    End Sub


#End Region


#Region "Public Properties"

    Public Property ICAOCode() As String
        Get
            Return Me.ptxICAOCode
        End Get
        Set(ByVal Value As String)
            Me.ptxICAOCode = Value
            ' This always searches from the start of the text. It repeats the constructor's lookup
            ' so that AirportName stays in step with the new code.
            Dim inPos As Integer = ptxICAOFileText.IndexOf(ptxICAOCode)
            If inPos > -1 Then
                inPos = ptxICAOFileText.IndexOf("=", inPos)
                Dim inNxtLn As Integer = ptxICAOFileText.IndexOf(ControlChars.CrLf, inPos)
                If inNxtLn < 0 Then inNxtLn = ptxICAOFileText.Length
                ptxAirport = ptxICAOFileText.Substring(inPos + 1, inNxtLn - (inPos + 1))
            Else
                ptxAirport = ptxICAOCode
            End If
        End Set
    End Property


    Public Property Latitude() As String
        Get
            Return Me.ptxFixLatitude
        End Get
        Set(ByVal Value As String)
            Me.ptxFixLatitude = Value
        End Set
    End Property


    Public Property Longitude() As String
        Get
            Return Me.ptxFixLongitute
        End Get
        Set(ByVal Value As String)
            Me.ptxFixLongitute = Value
        End Set
    End Property


    Public Property Elevation() As Integer
        Get
            Return Me.pinElevation
        End Get
        Set(ByVal Value As Integer)
            Me.pinElevation = Value
        End Set
    End Property

    Public ReadOnly Property AirportName() As String
        Get
            Return ptxAirport
        End Get
    End Property

    Public ReadOnly Property ShortAirportName() As String
        Get
            ' Keeps only the text before the first comma, so "Some Field, Town" becomes "Some
            ' Field". A name with no comma is returned whole.
            Dim inCommaPos As Integer = ptxAirport.IndexOf(",")
            If inCommaPos > -1 Then
                Return ptxAirport.Substring(0, inCommaPos)
            Else
                Return ptxAirport
            End If
        End Get
    End Property


#End Region

#Region "Public Methods"

    Public Function CompareTo(ByVal obj As Object) As Integer _
        Implements IComparable.CompareTo
        ' Orders airports by ICAO code using culture-sensitive string comparison.
        Return Me.ptxICAOCode.CompareTo(CType(obj, clsAirport).ICAOCode)
    End Function

#End Region
End Class
