' Shared by the stand-ins TCompiler and TDecompiler: where the stand-in traffic database lies.
''' <summary>
''' The traffic database is SCENEDB\atc\scenery\traffic.bgl in the simulator folder, which the
''' registry value "EXE Path" names. The stand-in keeps it as plain text: one section a text file,
''' headed by the file's name in brackets, e.g. [Airports.txt], then that file's lines.
''' </summary>
Module Simulator
    Public Const Header As String = "; Stand-in traffic database of TCompiler and TDecompiler: plain text, one section a file."
    Public ReadOnly Files() As String = {"Airports.txt", "Aircrafts.txt", "FlightPlans.txt"}

    Public Function TrafficBgl() As String
        Dim key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey( _
            "SOFTWARE\Microsoft\Microsoft Games\Flight Simulator\8.0", False)
        Return Path.Combine(CStr(key.GetValue("EXE Path", "")), "SCENEDB", "atc", "scenery", "traffic.bgl")
    End Function
End Module
