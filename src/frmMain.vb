' Main form that drives the whole edit cycle: an external tool is run to produce text files, they
' are loaded into one shared clsTraffic object, dialogs and file imports edit that object, and a
' second tool writes the result back. Both tools and the three data files are found relative to
' the executable's folder, so the working directory is reset there at load and after each import.
' The ptfChanged flag records unsaved edits; it is set by every edit path and cleared by load and
' save. The flag drives the save prompt on reload and on close.
Option Strict On
Imports Microsoft.Win32
Imports MiveVia.Dialogs
Imports System.ComponentModel

Public Class frmMain
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region " Private Variables "
    'Private Variables
    Private pobTraffic As clsTraffic = Nothing
    ''' <summary>
    ''' Set by every edit or import path and cleared after a reload or a save; only read to decide
    ''' whether to ask before discarding.
    ''' </summary>
    Private ptfChanged As Boolean = False
#End Region

    <STAThread()> _
    Public Shared Sub Main()
        Application.Run(New frmMain)
    End Sub

#Region " Eventhandlers "
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Makes the relative names passed to clsTraffic, such as "Airports.txt", resolve in the
        ' executable's folder.
        ChDir(System.IO.Path.GetDirectoryName(Application.ExecutablePath))

        'Print Info
        MenuItem15_Click(sender, e)

        ' Check Existence of FS Path
        Try
            ' OpenSubKey yields Nothing for a missing key, so GetValue then throws; a missing
            ' value yields Nothing, and Directory.Exists(Nothing) is False. Both cases, like any
            ' other error, end in the Catch block.
            Dim pobKey As RegistryKey
            pobKey = Registry.LocalMachine.OpenSubKey( _
                          "SOFTWARE\Microsoft\Microsoft Games\Flight Simulator\8.0", _
                          False)
            If Not System.IO.Directory.Exists(CType(pobKey.GetValue("EXE Path"), String)) Then _
               Throw New System.IO.DirectoryNotFoundException
        Catch
            MsgBox("Flight Simulator Path not found!" & vbCrLf & _
                   "Edit the following Registrykey 'HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Microsoft Games\Flight Simulator\8.0' " & _
                   "and insert a Valuestring 'EXE Path' with your FS2002 Path!", _
                   MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical)
            ' Close only requests shutdown; the rest of this handler, including CheckMenues, still
            ' runs.
            Me.Close()
        End Try

        CheckMenues()

    End Sub

    ''' <summary>
    ''' Reloads all data. Yes saves first and then continues; No continues and drops the unsaved
    ''' edits; Cancel leaves everything as it was.
    ''' </summary>
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click

        If ptfChanged Then
            Select Case MsgBox("Do you want to save & compile first your changes?", _
                                MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton1)
                Case MsgBoxResult.Yes : MenuItem4_Click(sender, e)
                Case MsgBoxResult.Cancel : Exit Sub
            End Select
        End If

        Application.DoEvents()
        StatusBar1.Text = "Decompile FS2002 Database ..."
        ' Passing True waits until the tool exits, so the text files exist before the load below
        ' reads them.
        Shell(System.IO.Path.Combine(System.IO.Path.GetDirectoryName(Application.ExecutablePath), _
                                     "TDecompiler.exe /np"), _
              AppWinStyle.NormalFocus, True)
        StatusBar1.Text = ""
        Application.DoEvents()

        StatusBar1.Text = "Load Database to memory. This can take some time."
        ' Replaces the whole in-memory data set; edits not saved above are lost here.
        pobTraffic = New clsTraffic("Airports.txt", "Aircrafts.txt", "FlightPlans.txt")
        StatusBar1.Text = ""

        ptfChanged = False

        Beep()
        CheckMenues()

    End Sub

    ''' <summary>
    ''' Needs pobTraffic to be loaded; CheckMenues keeps this menu disabled until then. The files
    ''' are written before the second tool starts, and Shell waits for it to finish.
    ''' </summary>
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click

        Application.DoEvents()
        StatusBar1.Text = "Save Database and Compile FS2002 Database ..."
        pobTraffic.SaveToFiles()
        Shell(System.IO.Path.Combine(System.IO.Path.GetDirectoryName(Application.ExecutablePath), _
                                    "TCompiler.exe"), _
            AppWinStyle.NormalFocus, True)
        StatusBar1.Text = ""

        Beep()
        CheckMenues()
        ptfChanged = False

    End Sub

    ''' <summary>
    ''' Ties menu state to whether data has been loaded: saving is disabled and MenuItem7 is hidden
    ''' while pobTraffic is Nothing.
    ''' </summary>
    Private Sub CheckMenues()
        MenuItem4.Enabled = Not IsNothing(pobTraffic)
        MenuItem7.Visible = Not IsNothing(pobTraffic)
    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Me.Close()
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        Dim pfrmAirports As New frmAirports(pobTraffic)
        pfrmAirports.ShowDialog()
        ' Marked as changed whenever the dialog closes, whether or not anything was edited in it.
        ptfChanged = True
    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        Dim pfrmAircrafts As New frmAircrafts(pobTraffic)
        pfrmAircrafts.ShowDialog()
        ptfChanged = True
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click

        Dim pfrmSelectAirport As New frmSelectAirPort(pobTraffic)

        ' The flight plan editor opens only when an airport was confirmed with OK; it receives
        ' that airport.
        If pfrmSelectAirport.ShowDialog = DialogResult.OK Then
            Dim pfrmFlightPlans As New frmFlightPlans(pobTraffic, pfrmSelectAirport.AirportItem)
            pfrmFlightPlans.ShowDialog()
            ptfChanged = True
        End If

    End Sub

    ''' <summary>
    ''' On Cancel, e.Cancel keeps the form open; on Yes, saving finishes before the form closes.
    ''' </summary>
    Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        If ptfChanged Then
            Select Case MsgBox("Do you want to save & compile first your changes?", _
                                MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton1)
                Case MsgBoxResult.Yes : MenuItem4_Click(sender, e)
                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If


    End Sub

    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click

        OpenFileDialog1.Title = "Import FlightPlans"
        OpenFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)

        If OpenFileDialog1.ShowDialog = DialogResult.OK Then

            ptfChanged = True

            ' Appends one clsFlightPlan per line, keeping existing entries and not checking for
            ' duplicates. An empty file adds nothing, but the data is still marked changed.
            Dim pobReader As New System.IO.StreamReader(OpenFileDialog1.FileName)
            Dim pstLine As String = pobReader.ReadLine

            While Not IsNothing(pstLine)

                If pobTraffic.FlightPlans Is Nothing Then
                    ReDim Preserve pobTraffic.FlightPlans(0)
                Else
                    ' Grows the array by one slot per line, so an upper bound of 4 becomes 5 and
                    ' the new item goes into index 5.
                    ReDim Preserve pobTraffic.FlightPlans(pobTraffic.FlightPlans.GetUpperBound(0) + 1)
                End If
                pobTraffic.FlightPlans(pobTraffic.FlightPlans.GetUpperBound(0)) = New clsFlightPlan(pstLine)

                pstLine = pobReader.ReadLine
            End While
            pobReader.Close()

        End If

        ' The file dialog can leave the current directory at the chosen file's folder; this
        ' restores the executable's folder for the relative data file names.
        ChDir(System.IO.Path.GetDirectoryName(Application.ExecutablePath))


    End Sub

    Private Sub MenuItem12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem12.Click

        OpenFileDialog1.Title = "Import Airports"
        OpenFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)

        If OpenFileDialog1.ShowDialog = DialogResult.OK Then

            ptfChanged = True

            Dim pobReader As New System.IO.StreamReader(OpenFileDialog1.FileName)
            Dim pstLine As String = pobReader.ReadLine
            Dim pintIndex As Integer = 0

            While Not IsNothing(pstLine)

                ' A Nothing array first becomes a single-slot array, index 0, so the assignment
                ' below always targets the last slot.
                If pobTraffic.Airports Is Nothing Then
                    ReDim Preserve pobTraffic.Airports(0)
                Else
                    ReDim Preserve pobTraffic.Airports(pobTraffic.Airports.GetUpperBound(0) + 1)
                End If
                ' Each airport is also built from the ICAO text held by pobTraffic and from
                ' pintIndex, which stays 0 for every line.
                pobTraffic.Airports(pobTraffic.Airports.GetUpperBound(0)) = _
                        New clsAirport(pstLine, pobTraffic.ICAOFileText, pintIndex)

                pstLine = pobReader.ReadLine
            End While
            pobReader.Close()

        End If

        ChDir(System.IO.Path.GetDirectoryName(Application.ExecutablePath))

    End Sub

    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click

        OpenFileDialog1.Title = "Import Aircrafts"
        OpenFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)

        If OpenFileDialog1.ShowDialog = DialogResult.OK Then

            ptfChanged = True

            Dim pobReader As New System.IO.StreamReader(OpenFileDialog1.FileName)
            Dim pstLine As String = pobReader.ReadLine


            While Not IsNothing(pstLine)

                If pobTraffic.Aircrafts Is Nothing Then
                    ReDim Preserve pobTraffic.Aircrafts(0)
                Else
                    ReDim Preserve pobTraffic.Aircrafts(pobTraffic.Aircrafts.GetUpperBound(0) + 1)
                End If
                ' Same append pattern as the other imports: one new clsAircraft per line at the
                ' new upper bound.
                pobTraffic.Aircrafts(pobTraffic.Aircrafts.GetUpperBound(0)) = New clsAircraft(pstLine)

                pstLine = pobReader.ReadLine
            End While
            pobReader.Close()

        End If

        ChDir(System.IO.Path.GetDirectoryName(Application.ExecutablePath))

    End Sub

    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click

        Dim pstInfo As String = _
            "This is a freeware tool. You use it at your own risk. MiveVia takes no waranty of any damaged files " & _
            "(either programs and databases)." & vbCrLf & _
            "MiveVia TrafficPlaner uses the FREEWARE Tool from Alex Sample to decompile and " & _
            "compile the Flight Simulator Database." & vbCrLf & vbCrLf & _
            "Enjoy TrafficPlaner!"
        ' Also shown at startup, because frmMain_Load calls this handler directly.
        Dim pfrmInfo As New frmInfo(Application.ProductName, Application.ProductVersion, pstInfo)
        pfrmInfo.ShowDialog()

    End Sub

    Private Sub MenuItem17_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        Dim pstVersion() As String = Application.ProductVersion.Split(".".ToCharArray())
        ' Passing False means the explorer process is not awaited, so the form stays responsive.
        Shell("explorer ""http://updates.example/fs/fsupdate.php?major=" + pstVersion(0) + "&minor=" + pstVersion(1) + """", AppWinStyle.NormalNoFocus, False)
    End Sub

#End Region

End Class
