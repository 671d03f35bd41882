' Stand-in for TDecompiler.exe, the outside tool that decompiles Flight Simulator 2002's traffic
' database. It reads the stand-in's plain text traffic.bgl (see Simulator.vb) and writes
' Airports.txt, Aircrafts.txt and FlightPlans.txt into the current folder. /np is ignored.
Module TDecompiler
    Sub Main()
        Dim sections As New Dictionary(Of String, List(Of String))
        For Each name As String In Files
            sections(name) = New List(Of String)
        Next
        Dim current As List(Of String) = Nothing
        For Each line As String In File.ReadAllLines(TrafficBgl())
            If line.StartsWith("[") AndAlso line.EndsWith("]") Then
                current = sections(line.Substring(1, line.Length - 2))
            ElseIf current IsNot Nothing Then
                current.Add(line)
            End If
        Next
        For Each name As String In Files
            File.WriteAllLines(name, sections(name))
        Next
    End Sub
End Module
