' Stand-in for SimpleMessageDialog of the maker's library MiveVia.Dialogs, which is not to be had.
''' <summary>
''' A small window that shows a message while the caller works. It shows itself when created and
''' lets the pending window messages through on each change, so that it paints although callers
''' update it inside loops without a message pump.
''' </summary>
Public Class SimpleMessageDialog
    Inherits Form

    Private lblMessage As New Label()
    Private pfrmActive As Form = Form.ActiveForm

    Public Sub New(ByVal message As String, ByVal title As String)
        MyBase.New()
        MyBase.Text = title
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(320, 70)
        ControlBox = False
        ShowInTaskbar = False
        lblMessage.Dock = DockStyle.Fill
        lblMessage.TextAlign = ContentAlignment.MiddleCenter
        Controls.Add(lblMessage)
        Me.Text = message
        Show()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The message shown in the window; the title stays as given.
    ''' </summary>
    Public Shadows Property Text() As String
        Get
            Return lblMessage.Text
        End Get
        Set(ByVal Value As String)
            lblMessage.Text = Value
            Application.DoEvents()
        End Set
    End Property

    ''' <summary>
    ''' Closes the window every time and gives the keyboard back to the window that was active when
    ''' it showed itself. Mono's Form.Close leaves it open while another, modal window is active, as
    ''' the lists are when they reload, so it is disposed, as Close disposes a window that is not
    ''' modal; Mono's Show took the focus, and nothing gives it back when the window goes.
    ''' </summary>
    Public Shadows Sub Close()
        Dispose()
        If pfrmActive IsNot Nothing AndAlso Not pfrmActive.IsDisposed Then pfrmActive.Focus()
    End Sub
End Class
