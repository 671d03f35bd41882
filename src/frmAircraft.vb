''' <summary>
''' Edits one aircraft's title and speed in a modal dialog. Setting Aircraft fills the text boxes;
''' Save writes them back into that object, or into a new clsAircraft if none was set, and closes
''' with OK. Change keeps Save disabled until the inputs are usable.
''' </summary>
Public Class frmAircraft
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private pobAircraft As clsAircraft = Nothing

    Private Sub frmAircraft_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Change(sender, e)
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        If pobAircraft Is Nothing Then
            pobAircraft = New clsAircraft
        End If
        ' The title is stored wrapped in double quotes; the Aircraft setter strips them, so
        ' reopening the dialog does not add a second pair.
        pobAircraft.Title = """" & txtTitle.Text & """"
        ' Change lets through any numeric text, so CInt rounds decimals, e.g. "250.6" becomes 251.
        pobAircraft.Speed = CInt(txtSpeed.Text)
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Public Property Aircraft() As clsAircraft
        Get
            Return pobAircraft
        End Get
        Set(ByVal Value As clsAircraft)
            pobAircraft = Value
            txtTitle.Text = pobAircraft.Title.Replace("""", "")
            txtSpeed.Text = CStr(pobAircraft.Speed)
        End Set
    End Property

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

    Private Sub Change(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSpeed.TextChanged, txtTitle.TextChanged
        Dim oEnabled As Boolean = (txtTitle.Text.Length > 0)
        ' Save is enabled only when the title is non-empty and the speed is numeric.
        If oEnabled Then oEnabled = IsNumeric(txtSpeed.Text)
        cmdSave.Enabled = oEnabled
    End Sub

End Class
