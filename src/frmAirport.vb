''' <summary>
''' Dialog for editing an airport's ICAO code, elevation and position, with latitude and longitude
''' each entered as a hemisphere choice plus three numeric boxes. Setting Airport splits the stored
''' coordinate strings into those boxes. Save joins them back in the same layout, writes every field
''' to the airport and closes with OK; if no airport was set, it first creates one from the ICAO
''' file text. Each edit reruns Change, which enables Save only when the code is non-empty and all
''' numeric boxes hold numbers. ICAOFileText is read whenever the form builds a clsAirport.
''' </summary>
Public Class frmAirport

    ''' <summary>
    ''' Stays Nothing until Airport is set; Save then creates one so the caller can read the result
    ''' back through Airport.
    ''' </summary>
    Private pobAirport As clsAirport = Nothing
    Private ptxICAOFile As String = ""

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub frmAirport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Defaulting to the first entry keeps Save from writing a coordinate without its
        ' hemisphere prefix.
        If cboLatitude.SelectedIndex < 0 Then cboLatitude.SelectedIndex = 0
        If cboLongitude.SelectedIndex < 0 Then cboLongitude.SelectedIndex = 0
        ' Runs the validation once at load, so Save starts disabled until every field is valid.
        Change(sender, e)
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        If pobAirport Is Nothing Then pobAirport = New clsAirport(ptxICAOFile)
        pobAirport.ICAOCode = txtICAO.Text
        pobAirport.Elevation = txtElevation.Text
        ' Builds a string such as "N47* 27.12'" from N, 47, 27 and 12; the Airport setter parses
        ' exactly this layout, so the two must change together.
        pobAirport.Latitude = cboLatitude.Text & txtLatitude1.Text & "* " & txtLatitude2.Text & "." _
        & txtLatitude3.Text & "'"
        pobAirport.Longitude = cboLongitude.Text & txtLongitude1.Text & "* " & txtLongitude2.Text & "." _
        & txtLongitude3.Text & "'"
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Property Airport() As clsAirport
        Get
            Return pobAirport
        End Get
        Set(ByVal Value As clsAirport)
            pobAirport = Value
            txtAirport.Text = pobAirport.AirportName
            txtElevation.Text = pobAirport.Elevation
            txtICAO.Text = pobAirport.ICAOCode
            ' IndexOf returns -1 when the first letter is not in the list, which leaves no
            ' hemisphere selected.
            cboLatitude.SelectedIndex = cboLatitude.Items.IndexOf(pobAirport.Latitude.Substring(0, 1))
            cboLongitude.SelectedIndex = cboLongitude.Items.IndexOf(pobAirport.Longitude.Substring(0, 1))
            Dim intIdx As Integer = pobAirport.Latitude.IndexOf("*")
            ' Expects the text written by Save: hemisphere letter, degrees, "*", minutes, ".",
            ' then a two-digit part and "'". For "N47* 27.12'" the "*" is at 3, giving "47", the
            ' last "." at 7 gives "27" after trimming, and the "'" at 10 gives "12".
            txtLatitude1.Text = pobAirport.Latitude.Substring(1, intIdx - 1)
            Dim intIdx2 As Integer = pobAirport.Latitude.LastIndexOf(".")
            txtLatitude2.Text = pobAirport.Latitude.Substring(intIdx + 1, intIdx2 - (intIdx + 1)).Trim
            ' Searching from the last "." finds the closing quote that ends the fractional part.
            intIdx = pobAirport.Latitude.IndexOf("'", intIdx2)
            txtLatitude3.Text = pobAirport.Latitude.Substring(intIdx2 + 1, intIdx - (intIdx2 + 1)).Trim
            ' Same split as for latitude, applied to the longitude string.
            intIdx = pobAirport.Longitude.IndexOf("*")
            txtLongitude1.Text = pobAirport.Longitude.Substring(1, intIdx - 1)
            intIdx2 = pobAirport.Longitude.LastIndexOf(".")
            txtLongitude2.Text = pobAirport.Longitude.Substring(intIdx + 1, intIdx2 - (intIdx + 1)).Trim
            intIdx = pobAirport.Longitude.IndexOf("'", intIdx2)
            txtLongitude3.Text = pobAirport.Longitude.Substring(intIdx2 + 1, intIdx - (intIdx2 + 1)).Trim
        End Set
    End Property

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Cancel leaves the airport untouched, because only Save writes to it.
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Change(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txtElevation.TextChanged, txtICAO.TextChanged, txtLatitude1.TextChanged, txtLatitude2.TextChanged, _
    txtLatitude3.TextChanged, txtLongitude1.TextChanged, txtLongitude2.TextChanged, txtLongitude3.TextChanged
        'Digit überprüfung
        Dim blnSave As Boolean = txtICAO.Text.Length > 0
        ' Each check runs only while the earlier ones passed. IsNumeric also accepts signs and
        ' decimal points, so values other than plain digits get through.
        If blnSave Then blnSave = IsNumeric(txtElevation.Text)
        If blnSave Then blnSave = IsNumeric(txtLatitude1.Text)
        If blnSave Then blnSave = IsNumeric(txtLatitude2.Text)
        If blnSave Then blnSave = IsNumeric(txtLatitude3.Text)
        If blnSave Then blnSave = IsNumeric(txtLongitude1.Text)
        If blnSave Then blnSave = IsNumeric(txtLongitude2.Text)
        If blnSave Then blnSave = IsNumeric(txtLongitude3.Text)
        cmdSave.Enabled = blnSave
        'Airportname anzeigen
        If sender Is txtICAO Then
            ' An airport of its own, so typing a code only looks up the name and never alters the
            ' airport being edited.
            Dim obAirport As New clsAirport(ptxICAOFile)
            ' Assigning the code is what lets AirportName be read back for display.
            obAirport.ICAOCode = txtICAO.Text
            txtAirport.Text = obAirport.AirportName
        End If
    End Sub

    Property ICAOFileText() As String
        Get
            Return ptxICAOFile
        End Get
        Set(ByVal Value As String)
            ' Read each time Change or Save builds a clsAirport, so it needs a value before the
            ' code is edited or saved.
            ptxICAOFile = Value
        End Set
    End Property
End Class
