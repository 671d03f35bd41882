' Stand-in for SimpleProgressDialog of the maker's library MiveVia.Dialogs, which is not to be had.
''' <summary>
''' A small window with a message and a progress bar. It shows itself when created and repaints
''' on each update, since callers update it inside loops without a message pump.
''' </summary>
Public Class SimpleProgressDialog
    Inherits Form

    Private barProgress As New ProgressBar()

    Public Sub New(ByVal message As String, ByVal title As String)
        MyBase.New()
        Text = title
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(320, 80)
        ControlBox = False
        ShowInTaskbar = False
        Dim lblMessage As New Label()
        lblMessage.Text = message
        lblMessage.SetBounds(10, 10, 300, 30)
        barProgress.SetBounds(10, 45, 300, 20)
        Controls.Add(lblMessage)
        Controls.Add(barProgress)
        Show()
        Refresh()
    End Sub

    ''' <summary>
    ''' Percent done, 0 to 100.
    ''' </summary>
    Public Property Progress() As Integer
        Get
            Return barProgress.Value
        End Get
        Set(ByVal Value As Integer)
            barProgress.Value = Value
            Refresh()
        End Set
    End Property
End Class
