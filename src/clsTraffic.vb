''' <summary>
''' This class holds the Traffic environment.
''' It holds an array of all the available Aircrafts
''' an array of all the available Airports
''' an array of all the FlightPlans created.
''' </summary>
Public Class clsTraffic
    ''' <summary>
    ''' Each array is Nothing rather than empty when it holds no entries. Loading and the Remove
    ''' methods both keep this rule.
    ''' </summary>
    Private pcoAircrafts() As clsAircraft = Nothing
    Private pcoAirports() As clsAirport = Nothing
    Private pcoFlightPlans() As clsFlightPlan = Nothing

    ''' <summary>
    ''' These are the paths given to the constructor, and SaveToFiles writes back to them.
    ''' </summary>
    Private ptxAircraftsFile As String = ""
    Private ptxAirportsFile As String = ""
    Private ptxFlighPlansFile As String = ""
    Private ptxICAOFile As String = ""


#Region "Public Properties"

    ''' <summary>
    ''' READ - Write
    ''' This array holds all the available Aircrafts
    ''' shiped with Flight Simulator
    ''' </summary>
    Public Property Aircrafts() As clsAircraft()
        Get
            Return pcoAircrafts
        End Get
        Set(ByVal Value As clsAircraft())
            pcoAircrafts = Value
        End Set
    End Property
    ''' <summary>
    ''' READ - Write
    ''' This array holds all the available Airports
    ''' shiped with Flight Simulator and the new ones 
    ''' user download
    ''' </summary>
    Public Property Airports() As clsAirport()
        Get
            Return pcoAirports
        End Get
        Set(ByVal Value As clsAirport())
            pcoAirports = Value
        End Set
    End Property
    ''' <summary>
    ''' READ - Write
    ''' This array holds all the FlightPlans created
    ''' </summary>
    Public Property FlightPlans() As clsFlightPlan()
        Get
            Return pcoFlightPlans
        End Get
        Set(ByVal Value As clsFlightPlan())
            pcoFlightPlans = Value
        End Set
    End Property

#End Region

#Region "Public Methods"

    ''' <summary>
    ''' Removes an Airport from the Traffic 
     ''' </summary>
     ''' <param name="obj">The Airport to delete</param>
    Public Sub RemoveAirport(ByRef obj As clsAirport)
        Dim cllAirports() As clsAirport = Nothing

        ' -------- Check if the Airports Array is empty
        If Not IsNothing(pcoAirports) Then
            For I As Integer = pcoAirports.GetLowerBound(0) To pcoAirports.GetUpperBound(0)
                ' -------- Pick up each Airport
                If Not pcoAirports(I) Is obj Then
                    ' -------- Add to array of Airports to create a new obect
                    If cllAirports Is Nothing Then
                        ReDim Preserve cllAirports(0)
                    Else
                        ReDim Preserve cllAirports(cllAirports.GetUpperBound(0) + 1)
                    End If
                    cllAirports(cllAirports.GetUpperBound(0)) = pcoAirports(I)
                End If
            Next
        End If
        ' Every element that is the same object reference as obj is dropped, not just the first.
        ' When nothing is left, the field becomes Nothing instead of an empty array.
        pcoAirports = cllAirports
    End Sub

    ''' <summary>
    ''' Removes an Aircraft from the Traffic 
    ''' </summary>
    ''' <param name="obj">The Aircraft to delete</param>
    Public Sub RemoveAircraft(ByRef obj As clsAircraft)
        Dim cllAircrafts() As clsAircraft = Nothing

        ' -------- Check if the Aircrafts Array is empty
        If Not IsNothing(pcoAircrafts) Then
            For I As Integer = pcoAircrafts.GetLowerBound(0) To pcoAircrafts.GetUpperBound(0)
                ' -------- Pick up each Aircraft
                If Not pcoAircrafts(I) Is obj Then
                    ' -------- Add to array of Aircrafts to create a new obect
                    If cllAircrafts Is Nothing Then
                        ReDim Preserve cllAircrafts(0)
                    Else
                        ReDim Preserve cllAircrafts(cllAircrafts.GetUpperBound(0) + 1)
                    End If
                    cllAircrafts(cllAircrafts.GetUpperBound(0)) = pcoAircrafts(I)
                End If
            Next
        End If
        ' As in RemoveAirport, every reference to obj is dropped, and an emptied list becomes
        ' Nothing.
        pcoAircrafts = cllAircrafts
    End Sub
    ''' <summary>
    ''' Removes a FlightPlan from the Traffic and redimms the Array
    ''' </summary>
    ''' <param name="obj">The FlightPlan to delete</param>
    Public Sub RemoveFlightPlan(ByRef obj As clsFlightPlan)
        Dim I As Integer
        If Not IsNothing(pcoFlightPlans) Then
            I = Array.IndexOf(pcoFlightPlans, obj)
            If I > -1 Then
                ' Shifts every later plan one slot left over the removed one, and the ReDim below
                ' drops the duplicate left in the last slot. Only the first match that
                ' Array.IndexOf finds is removed.
                For I = I To pcoFlightPlans.GetUpperBound(0) - 1
                    pcoFlightPlans(I) = pcoFlightPlans(I + 1)
                Next
                ' A one-element array has no smaller ReDim form, so the field is set to Nothing
                ' instead.
                If pcoFlightPlans.GetUpperBound(0) = 0 Then
                    pcoFlightPlans = Nothing
                Else
                    ReDim Preserve pcoFlightPlans(pcoFlightPlans.GetUpperBound(0) - 1)
                End If
            End If
        End If
    End Sub

#End Region

    ''' <summary>
    ''' The constructor for this class.
    ''' It reads an existing traffic file and populates the
    ''' arrays with the read values.
    ''' </summary>
    ''' <param name="txAirportsPath">The path for the Airports file</param>
    ''' <param name="txAircraftsPath">The path for the Aircrafts file</param>
    ''' <param name="txFlightPlansPath">The path for the FlightPlans file</param>
    Public Sub New(ByRef txAirportsPath As String, ByRef txAircraftsPath As String, ByRef txFlightPlansPath As String)
        Dim rdFile As IO.StreamReader
        Dim txLine As String
        Dim lnCount As Integer
        Dim oMsg As New MiveVia.Dialogs.SimpleMessageDialog("", "Loading Database to Memory ...")
        Dim coSettings As Microsoft.Win32.RegistryKey
        Dim lnICAOPos As Integer = 0


        ' -------- Load the ICAO to Airport location file
        coSettings = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Microsoft Games\Flight Simulator\8.0", False)
        If Not coSettings Is Nothing Then
            If IO.File.Exists(IO.Path.Combine(CStr(coSettings.GetValue("EXE Path", "")), "WEATHER\icao name.cfg")) Then
                rdFile = New IO.StreamReader(IO.Path.Combine(CStr(coSettings.GetValue("EXE Path", "")), "WEATHER\icao name.cfg"))
                ptxICAOFile = rdFile.ReadToEnd
                rdFile.Close()
            End If
        End If

        ' The paths are kept even when the files do not exist yet, so SaveToFiles can create them
        ' later.
        ptxAircraftsFile = txAircraftsPath
        ptxAirportsFile = txAirportsPath
        ptxFlighPlansFile = txFlightPlansPath

        ' ------------------------------------------------------------
        ' -------- Read the Airports from the already Created Traffic
        ' ------------------------------------------------------------
        If IO.File.Exists(txAirportsPath) Then

            ' -------- Open the file
            rdFile = New IO.StreamReader(txAirportsPath)

            ' -------- Read a line
            txLine = rdFile.ReadLine
            lnCount = 0

            ' -------- While there are lines to be read
            While Not IsNothing(txLine)

                ' -------- increment the array
                If pcoAirports Is Nothing Then
                    ' Each line of the file becomes one airport, and the array grows by one per
                    ' line. It stays Nothing when the file is missing or empty.
                    ReDim Preserve pcoAirports(0)
                Else
                    ReDim Preserve pcoAirports(pcoAirports.GetUpperBound(0) + 1)
                End If
                pcoAirports(pcoAirports.GetUpperBound(0)) = New clsAirport(txLine, ptxICAOFile, lnICAOPos)

                ' -------- Increment global counter
                lnCount += 1
                ' The progress text is refreshed every 25 airports, e.g. at 25, 50 and 75.
                ' Aircraft and flight plans refresh it every 100.
                If lnCount Mod 25 = 0 Then _
                    oMsg.Text = "Loading Airports in Memory ..." & vbNewLine & "(" & lnCount.ToString & " Airports loaded)"

                ' -------- read the next line
                txLine = rdFile.ReadLine

            End While

            ' -------- Close the file
            rdFile.Close()
            ' -------- clean up 
            rdFile = Nothing
        End If

        ' ------------------------------------------------------------
        ' -------- Read the Aircrafts from the already Created Traffic
        ' ------------------------------------------------------------
        If IO.File.Exists(txAircraftsPath) Then

            ' -------- Open the file
            rdFile = New IO.StreamReader(txAircraftsPath)

            ' -------- Read a line
            txLine = rdFile.ReadLine
            lnCount = 0

            ' -------- While there are lines to be read
            While Not IsNothing(txLine)

                If pcoAircrafts Is Nothing Then
                    ReDim Preserve pcoAircrafts(0)
                Else
                    ReDim Preserve pcoAircrafts(pcoAircrafts.GetUpperBound(0) + 1)
                End If
                ' One aircraft per line; a missing or empty file leaves the array Nothing.
                pcoAircrafts(pcoAircrafts.GetUpperBound(0)) = New clsAircraft(txLine)

                ' -------- Increment global counter
                lnCount += 1
                If lnCount Mod 100 = 0 Then _
                    oMsg.Text = "Loading Aircrafts in Memory ..." & vbNewLine & "(" & lnCount.ToString & " Aircrafts loaded)"

                ' -------- read the next line
                txLine = rdFile.ReadLine

            End While

            ' -------- Close the file
            rdFile.Close()
            ' -------- clean up 
            rdFile = Nothing
        End If

        ' ----------------------------------------------------------------
        ' -------- Read the FlightPlans from the already Created Traffic
        ' ----------------------------------------------------------------
        If IO.File.Exists(txFlightPlansPath) Then

            ' -------- Open the file
            rdFile = New IO.StreamReader(txFlightPlansPath)

            ' -------- Read a line
            txLine = rdFile.ReadLine
            lnCount = 0

            ' -------- While there are lines to be read
            While Not IsNothing(txLine)

                If pcoFlightPlans Is Nothing Then
                    ReDim Preserve pcoFlightPlans(0)
                Else
                    ReDim Preserve pcoFlightPlans(pcoFlightPlans.GetUpperBound(0) + 1)
                End If
                ' One flight plan per line; a missing or empty file leaves the array Nothing.
                pcoFlightPlans(pcoFlightPlans.GetUpperBound(0)) = New clsFlightPlan(txLine)

                ' -------- Increment global counter
                lnCount += 1
                If lnCount Mod 100 = 0 Then _
                    oMsg.Text = "Loading FlightPlans in Memory ..." & vbNewLine & "(" & lnCount.ToString & " Flightplans loaded)"

                ' -------- read the next line
                txLine = rdFile.ReadLine

            End While

            ' -------- Close the file
            rdFile.Close()
            ' -------- clean up 
            rdFile = Nothing
        End If
        oMsg.Close()
    End Sub

    ''' <summary>
    ''' Saves the Traffic to files. It reads the Traffic and Saves the Aircrafts,
    ''' Airports and FlightPlans according to the files given as an input when calling
    ''' for the constructor
    ''' </summary>
    Public Sub SaveToFiles()
        Dim objAircraft As clsAircraft = Nothing
        Dim objAirport As clsAirport = Nothing
        Dim fsWrite As IO.StreamWriter
        Dim objFlightPlan As clsFlightPlan = Nothing
        Dim objFlightPlanLeg As clsFlightPlanLeg = Nothing
        Dim txLine As String

        ' -------- Sort - Order the tables for better search
        If Not IsNothing(pcoAircrafts) Then Array.Sort(pcoAircrafts)

        ' Both sorts work in place, so arrays already handed out by the properties are reordered
        ' too. Array.Sort throws InvalidOperationException if the elements cannot be compared.
        If Not IsNothing(pcoAirports) Then Array.Sort(pcoAirports)

        ' -------- Save Aircost Definitions
        fsWrite = New IO.StreamWriter(ptxAircraftsFile)
        ' The writer has already truncated the file, so with no aircraft it is saved empty. Each
        ' line is ID,Speed,Title, and the edit dialog stores Title wrapped in quotes.
        If Not IsNothing(pcoAircrafts) Then
            For Each objAircraft In pcoAircrafts
                ' -------- Write The Aircrafts
                fsWrite.WriteLine(objAircraft.ID & "," & objAircraft.Speed.ToString & "," & objAircraft.Title)
            Next
        End If
        fsWrite.Close()

        ' -------- Save Airpost Definitions
        fsWrite = New IO.StreamWriter(ptxAirportsFile)
        ' The same truncation applies here. Each line is ICAO code, latitude, longitude and
        ' elevation.
        If Not IsNothing(pcoAirports) Then
            For Each objAirport In pcoAirports
                ' -------- Write The Airports
                fsWrite.WriteLine(objAirport.ICAOCode & "," & objAirport.Latitude & "," & objAirport.Longitude & "," & objAirport.Elevation.ToString)
            Next
        End If
        fsWrite.Close()

        ' -------- Save FlightPlan Definitions
        fsWrite = New IO.StreamWriter(ptxFlighPlansFile)
        ' The same truncation applies here: with no flight plans the file is saved empty.
        If Not IsNothing(pcoFlightPlans) Then
            ' -------- For each flightplan
            For Each objFlightPlan In pcoFlightPlans
                ' Line layout: aircraft ID, registration, percent with a trailing %, repeat
                ' period, IFR/VFR, then the fields of each leg. Enum names such as Hr12 are
                ' rewritten to the file form 12Hr. Other names, such as Week, are written
                ' unchanged.
                txLine = objFlightPlan.AircraftID & "," & objFlightPlan.AircraftRegistration & "," & _
                        objFlightPlan.TrafficPercent.ToString & "%," & _
                        objFlightPlan.RepeatPeriod.ToString.Replace("Hr01", "1Hr"). _
                                                            Replace("Hr02", "2Hr"). _
                                                            Replace("Hr04", "4Hr"). _
                                                            Replace("Hr06", "6Hr"). _
                                                            Replace("Hr08", "8Hr"). _
                                                            Replace("Hr12", "12Hr"). _
                                                            Replace("Hr24", "24Hr") & "," & _
                                                            objFlightPlan.IFRVFR.ToString
                ' Legs are sorted in place, so the plan's own FlightLegs order changes as well.
                ' Every plan must have a FlightLegs array, and its elements must be comparable.
                Array.Sort(objFlightPlan.FlightLegs)
                For Each objFlightPlanLeg In objFlightPlan.FlightLegs
                    ' Weekly plans put the day as an integer and a slash before each time, e.g.
                    ' day 3 gives "3/" and then the time. ToLongTimeString follows the current
                    ' culture, so the time text depends on the machine's regional settings.
                    If objFlightPlan.RepeatPeriod = clsFlightPlan.eRepeatPeriod.Week Then
                        txLine &= "," & CInt(objFlightPlanLeg.DepartureDay).ToString & "/" & _
                                         objFlightPlanLeg.DepartureTime.ToLongTimeString & "," & _
                                         CInt(objFlightPlanLeg.ArrivalDay).ToString & "/" & _
                                         objFlightPlanLeg.ArrivalTime.ToLongTimeString & "," & _
                                         objFlightPlanLeg.Altitude.ToString & "," & CStr(IIf(objFlightPlanLeg.AircraftCall = clsFlightPlanLeg.eAircraftCall.AircraftRegistration, "R", "F")) & "," & _
                                         objFlightPlanLeg.FlightNumber.ToString & "," & _
                                         objFlightPlanLeg.DestinationAirport
                    Else
                        txLine &= "," & objFlightPlanLeg.DepartureTime.ToLongTimeString & "," & _
                                         objFlightPlanLeg.ArrivalTime.ToLongTimeString & "," & _
                                         objFlightPlanLeg.Altitude.ToString & "," & CStr(IIf(objFlightPlanLeg.AircraftCall = clsFlightPlanLeg.eAircraftCall.AircraftRegistration, "R", "F")) & "," & _
                                         objFlightPlanLeg.FlightNumber.ToString & "," & _
                                         objFlightPlanLeg.DestinationAirport
                    End If
                Next
                ' -------- Write The FlightPlans
                fsWrite.WriteLine(txLine)
            Next
        End If
        fsWrite.Close()
    End Sub

    ''' <summary>
    ''' Full text of the ICAO name file as it was read in the constructor.
    ''' </summary>
    Public ReadOnly Property ICAOFileText() As String
        Get
            Return ptxICAOFile
        End Get
    End Property

End Class
