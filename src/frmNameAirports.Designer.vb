Partial Class frmNameAirports

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtDestination As System.Windows.Forms.TextBox
    Friend WithEvents cmdSource As System.Windows.Forms.Button
    Friend WithEvents cmdDestination As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSource As System.Windows.Forms.TextBox
    Friend WithEvents cmdName As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtSource = New System.Windows.Forms.TextBox
        Me.txtDestination = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmdSource = New System.Windows.Forms.Button
        Me.cmdDestination = New System.Windows.Forms.Button
        Me.cmdName = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Source:"
        '
        'txtSource
        '
        Me.txtSource.Location = New System.Drawing.Point(88, 8)
        Me.txtSource.Name = "txtSource"
        Me.txtSource.ReadOnly = True
        Me.txtSource.Size = New System.Drawing.Size(56, 20)
        Me.txtSource.TabIndex = 1
        Me.txtSource.TabStop = False
        Me.txtSource.Text = ""
        '
        'txtDestination
        '
        Me.txtDestination.Location = New System.Drawing.Point(88, 40)
        Me.txtDestination.Name = "txtDestination"
        Me.txtDestination.ReadOnly = True
        Me.txtDestination.Size = New System.Drawing.Size(56, 20)
        Me.txtDestination.TabIndex = 3
        Me.txtDestination.TabStop = False
        Me.txtDestination.Text = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Destination:"
        '
        'cmdSource
        '
        Me.cmdSource.Location = New System.Drawing.Point(147, 8)
        Me.cmdSource.Name = "cmdSource"
        Me.cmdSource.Size = New System.Drawing.Size(20, 20)
        Me.cmdSource.TabIndex = 4
        Me.cmdSource.Text = "..."
        '
        'cmdDestination
        '
        Me.cmdDestination.Location = New System.Drawing.Point(147, 40)
        Me.cmdDestination.Name = "cmdDestination"
        Me.cmdDestination.Size = New System.Drawing.Size(20, 20)
        Me.cmdDestination.TabIndex = 5
        Me.cmdDestination.Text = "..."
        '
        'cmdName
        '
        Me.cmdName.Location = New System.Drawing.Point(16, 72)
        Me.cmdName.Name = "cmdName"
        Me.cmdName.Size = New System.Drawing.Size(72, 24)
        Me.cmdName.TabIndex = 6
        Me.cmdName.Text = "Name"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(96, 72)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(72, 24)
        Me.cmdCancel.TabIndex = 7
        Me.cmdCancel.Text = "Cancel"
        '
        'frmNameAirports
        '
        Me.AcceptButton = Me.cmdName
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(178, 103)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmdCancel, Me.cmdName, Me.cmdDestination, Me.cmdSource, Me.txtDestination, Me.Label2, Me.txtSource, Me.Label1})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNameAirports"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Name Airports"
        Me.ResumeLayout(False)

    End Sub

End Class
