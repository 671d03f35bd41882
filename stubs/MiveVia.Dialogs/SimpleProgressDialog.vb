' Stand-in for SimpleProgressDialog of the maker's library MiveVia.Dialogs, which is not to be had.
''' <summary>
''' The message window with a progress bar below the message, painted on each update like the
''' message.
''' </summary>
Public Class SimpleProgressDialog
    Inherits SimpleMessageDialog

    Private barProgress As New ProgressBar()

    Public Sub New(ByVal message As String, ByVal title As String)
        MyBase.New(message, title)
        barProgress.Dock = DockStyle.Bottom
        Controls.Add(barProgress)
        Application.DoEvents()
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
            Application.DoEvents()
        End Set
    End Property
End Class
