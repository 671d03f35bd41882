''' <summary>
''' Checks how clsAirport takes its name from an ICAO text of CODE=Name lines: the full name, the
''' short name cut at the first comma, a code with no entry, a text with no final line break, and a
''' lookup that starts at a given position.
''' </summary>
Public Class AirportTests
    Private Const Icao As String = "KBFI=Boeing Field, Seattle WA" & vbCrLf & "KSEA=Seattle-Tacoma Intl, Seattle WA" & vbCrLf

    <Fact>
    Public Sub TheNameComesFromTheIcaoText()
        Dim airport As New clsAirport("KSEA,N47* 26.99',W122* 18.66',433", Icao)
        Assert.Equal("Seattle-Tacoma Intl, Seattle WA", airport.AirportName)
        Assert.Equal("Seattle-Tacoma Intl", airport.ShortAirportName)
        Assert.Equal(433, airport.Elevation)

        ' A code that is not in the text leaves the name as the code itself, and a later code that
        ' is found gives its name again.
        airport.ICAOCode = "KXYZ"
        Assert.Equal("KXYZ", airport.AirportName)
        airport.ICAOCode = "KBFI"
        Assert.Equal("Boeing Field", airport.ShortAirportName)

        ' The last entry of a text that does not end in a line break.
        airport = New clsAirport("KSEA,N47* 26.99',W122* 18.66',433", Icao.TrimEnd())
        Assert.Equal("Seattle-Tacoma Intl, Seattle WA", airport.AirportName)
        airport.ICAOCode = "KSEA"
        Assert.Equal("Seattle-Tacoma Intl, Seattle WA", airport.AirportName)
    End Sub

    <Fact>
    Public Sub TheLookupGoesOnFromTheLastMatchAndWrapsAround()
        Dim position As Integer = 0
        Assert.Equal("Seattle-Tacoma Intl, Seattle WA", New clsAirport("KSEA,N,W,0", Icao, position).AirportName)
        ' The position comes back by reference at the end of the matched line, just before its
        ' closing vbCrLf. KBFI lies before that point, so the next lookup has to wrap to the start
        ' to find it.
        Assert.Equal(Icao.Length - 2, position)
        Assert.Equal("Boeing Field, Seattle WA", New clsAirport("KBFI,N,W,0", Icao, position).AirportName)
    End Sub
End Class
