' Stand-in for frmInfo of the maker's library MiveVia.Dialogs, which is not to be had.
''' <summary>
''' A modal box with the product name, its version and a text, closed with OK.
''' </summary>
Public Class frmInfo
    Inherits Form

    Public Sub New(ByVal productName As String, ByVal productVersion As String, ByVal info As String)
        MyBase.New()
        Text = "Info"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        MaximizeBox = False
        MinimizeBox = False
        ClientSize = New Size(420, 220)
        Dim lblProduct As New Label()
        lblProduct.Text = productName & Environment.NewLine & "Version " & productVersion
        lblProduct.Font = New Font(Font, FontStyle.Bold)
        lblProduct.SetBounds(10, 10, 400, 34)
        Dim lblInfo As New Label()
        lblInfo.Text = info
        lblInfo.SetBounds(10, 50, 400, 120)
        Dim cmdOK As New Button()
        cmdOK.Text = "OK"
        cmdOK.DialogResult = DialogResult.OK
        cmdOK.SetBounds(170, 180, 80, 28)
        Controls.AddRange(New Control() {lblProduct, lblInfo, cmdOK})
        AcceptButton = cmdOK
        CancelButton = cmdOK
    End Sub
End Class
