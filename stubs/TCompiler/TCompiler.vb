' Stand-in for TCompiler.exe, the outside tool that compiles the traffic text files into Flight
' Simulator 2002's traffic database. It reads Airports.txt, Aircrafts.txt and FlightPlans.txt from
' the current folder, works out each leg's arrival, and writes the stand-in's plain text
' traffic.bgl (see Simulator.vb). /np is ignored.
Module TCompiler
    Private Const EarthRadiusNm As Double = 3440.065

    Sub Main()
        Dim lines As New Dictionary(Of String, String())
        For Each name As String In Files
            lines(name) = If(File.Exists(name), File.ReadAllLines(name), New String() {})
        Next

        Dim positions As New Dictionary(Of String, Double())
        For Each line As String In lines("Airports.txt")
            Dim fields() As String = line.Split(","c)
            positions(fields(0)) = New Double() {Degrees(fields(1)), Degrees(fields(2))}
        Next
        Dim speeds As New Dictionary(Of String, Integer)
        For Each line As String In lines("Aircrafts.txt")
            Dim fields() As String = line.Split(","c)
            speeds(fields(0)) = CInt(fields(1))
        Next
        For i As Integer = 0 To lines("FlightPlans.txt").Length - 1
            lines("FlightPlans.txt")(i) = Compile(lines("FlightPlans.txt")(i), positions, speeds)
        Next

        Using writer As New StreamWriter(TrafficBgl())
            writer.WriteLine(Header)
            For Each name As String In Files
                writer.WriteLine("[" & name & "]")
                For Each line As String In lines(name)
                    writer.WriteLine(line)
                Next
            Next
        End Using
    End Sub

    ''' <summary>
    ''' A plan line is aircraft ID, registration, percent, repeat period and rules, then six fields a
    ''' leg: departure, arrival, altitude, call, flight number and destination. Each leg starts at
    ''' the previous leg's destination (the first at the last leg's) and flies the great circle at
    ''' the aircraft's cruise speed. Weekly plans write times as "day/time".
    ''' </summary>
    Private Function Compile(ByVal line As String, ByVal positions As Dictionary(Of String, Double()), _
                             ByVal speeds As Dictionary(Of String, Integer)) As String
        Dim fields() As String = line.Split(","c)
        Dim legs As Integer = (fields.Length - 5) \ 6
        Dim weekly As Boolean = fields(3).ToUpper() = "WEEK"
        For leg As Integer = 0 To legs - 1
            Dim origin As String = fields(5 + ((leg + legs - 1) Mod legs) * 6 + 5)
            Dim destination As String = fields(5 + leg * 6 + 5)
            If Not (positions.ContainsKey(origin) AndAlso positions.ContainsKey(destination) AndAlso speeds.ContainsKey(fields(0))) Then
                Console.Error.WriteLine("TCompiler: no position or speed for " & fields(0) & " " & origin & "-" & destination & ", arrival kept")
                Continue For
            End If
            Dim hours As Double = Distance(positions(origin), positions(destination)) / speeds(fields(0))
            Dim departure As String = fields(5 + leg * 6)
            Dim day As Integer = 0
            If weekly Then
                day = CInt(departure.Split("/"c)(0))
                departure = departure.Split("/"c)(1)
            End If
            Dim arrival As TimeSpan = TimeSpan.FromDays(day) + DateTime.Parse(departure).TimeOfDay + _
                                      TimeSpan.FromMinutes(Math.Round(hours * 60))
            Dim time As String = New DateTime(arrival.Ticks Mod TimeSpan.TicksPerDay).ToLongTimeString()
            fields(5 + leg * 6 + 1) = If(weekly, (arrival.Days Mod 7).ToString() & "/" & time, time)
        Next
        Return String.Join(",", fields)
    End Function

    ''' <summary>
    ''' A position as frmAirport writes it: hemisphere, degrees, "*", minutes and "'", e.g.
    ''' "N47* 27.12'". South and west are negative.
    ''' </summary>
    Private Function Degrees(ByVal text As String) As Double
        Dim star As Integer = text.IndexOf("*"c)
        Dim value As Double = CDbl(text.Substring(1, star - 1)) + _
            Double.Parse(text.Substring(star + 1).Replace("'", "").Trim(), CultureInfo.InvariantCulture) / 60
        Return If("SW".Contains(text.Substring(0, 1).ToUpper()), -value, value)
    End Function

    ''' <summary>
    ''' Great-circle distance in nautical miles between two {latitude, longitude} pairs.
    ''' </summary>
    Private Function Distance(ByVal a() As Double, ByVal b() As Double) As Double
        Dim rad As Double = Math.PI / 180
        Dim h As Double = Math.Sin((b(0) - a(0)) * rad / 2) ^ 2 + _
            Math.Cos(a(0) * rad) * Math.Cos(b(0) * rad) * Math.Sin((b(1) - a(1)) * rad / 2) ^ 2
        Return 2 * EarthRadiusNm * Math.Asin(Math.Sqrt(h))
    End Function
End Module
