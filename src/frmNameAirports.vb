''' <summary>
''' Shows a modal dialog that collects a source and a destination airport code. Codes can be typed,
''' or picked through a frmSelectAirPort dialog built with the clsTraffic passed to the constructor,
''' which fills the box with the chosen airport's ICAOCode. Check runs after every text change and
''' enables cmdName only when both boxes are non-empty and hold different text. cmdName copies the
''' texts into Source and Destination and returns OK, while Cancel leaves both as empty strings, so
''' callers should read them only after an OK result.
''' </summary>
Public Class frmNameAirports
    Inherits System.Windows.Forms.Form

    Private pobTraffic As clsTraffic = Nothing

    Private ptxSource As String = ""
    Private ptxDestination As String = ""

    Public Sub New(ByRef obTraffic As clsTraffic)
        MyBase.New()

        InitializeComponent()

        pobTraffic = obTraffic
        ' Runs after InitializeComponent so the controls exist, and sets cmdName's enabled state
        ' from the boxes' starting text.
        Check()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Public ReadOnly Property Source() As String
        Get
            Return ptxSource
        End Get
    End Property

    Public ReadOnly Property Destination() As String
        Get
            Return ptxDestination
        End Get
    End Property

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

    Private Sub txtSource_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSource.TextChanged
        Check()
    End Sub

    Private Sub Check()
        Dim bln As Boolean = txtSource.Text.Length > 0
        If bln Then
            bln = txtDestination.Text.Length > 0
        End If
        If bln Then
            bln = (txtSource.Text <> txtDestination.Text)
        End If

        cmdName.Enabled = bln

    End Sub

    Private Sub cmdName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdName.Click
        ' The properties are copied only here, so they reflect the text at the moment of
        ' confirmation.
        ptxSource = txtSource.Text
        ptxDestination = txtDestination.Text
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub cmdSource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSource.Click
        Dim obDlg As New frmSelectAirPort(pobTraffic)
        If obDlg.ShowDialog() = DialogResult.OK Then
            txtSource.Text = obDlg.AirportItem.ICAOCode
            Check()
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
        ' after its AirportItem has been read.
        obDlg.Dispose()
    End Sub

    Private Sub cmdDestination_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDestination.Click
        Dim obDlg As New frmSelectAirPort(pobTraffic)
        If obDlg.ShowDialog() = DialogResult.OK Then
            txtDestination.Text = obDlg.AirportItem.ICAOCode
            Check()
        End If
        obDlg.Dispose()
    End Sub

    Private Sub txtDestination_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDestination.TextChanged
        Check()
    End Sub

End Class
