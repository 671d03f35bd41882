Partial Public Class frmFlightLeg
    Inherits System.Windows.Forms.Form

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents cmdSelectAirport As System.Windows.Forms.Button
    Friend WithEvents txtArrival As System.Windows.Forms.TextBox
    Friend WithEvents cboDeparture As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtDeparture As System.Windows.Forms.TextBox
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents txtFlight As System.Windows.Forms.TextBox
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents txtAltitude As System.Windows.Forms.TextBox
    Friend WithEvents cboMode As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtAirport As System.Windows.Forms.TextBox
    Friend WithEvents txtArrivalDay As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtAirport = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboDeparture = New System.Windows.Forms.ComboBox()
        Me.txtDeparture = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtArrival = New System.Windows.Forms.TextBox()
        Me.txtArrivalDay = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtAltitude = New System.Windows.Forms.TextBox()
        Me.txtFlight = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboMode = New System.Windows.Forms.ComboBox()
        Me.cmdSelectAirport = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Destination Airport:"
        '
        'txtAirport
        '
        Me.txtAirport.Location = New System.Drawing.Point(111, 6)
        Me.txtAirport.Name = "txtAirport"
        Me.txtAirport.ReadOnly = True
        Me.txtAirport.Size = New System.Drawing.Size(80, 20)
        Me.txtAirport.TabIndex = 1
        Me.txtAirport.TabStop = False
        Me.txtAirport.Text = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Departure:"
        '
        'cboDeparture
        '
        Me.cboDeparture.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDeparture.Location = New System.Drawing.Point(200, 29)
        Me.cboDeparture.Name = "cboDeparture"
        Me.cboDeparture.Size = New System.Drawing.Size(80, 21)
        Me.cboDeparture.TabIndex = 5
        '
        'txtDeparture
        '
        Me.txtDeparture.Location = New System.Drawing.Point(111, 30)
        Me.txtDeparture.Name = "txtDeparture"
        Me.txtDeparture.Size = New System.Drawing.Size(80, 20)
        Me.txtDeparture.TabIndex = 4
        Me.txtDeparture.Text = ""
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 57)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Arrival:"
        '
        'txtArrival
        '
        Me.txtArrival.Location = New System.Drawing.Point(111, 54)
        Me.txtArrival.Name = "txtArrival"
        Me.txtArrival.ReadOnly = True
        Me.txtArrival.Size = New System.Drawing.Size(80, 20)
        Me.txtArrival.TabIndex = 7
        Me.txtArrival.TabStop = False
        Me.txtArrival.Text = ""
        '
        'txtArrivalDay
        '
        Me.txtArrivalDay.Location = New System.Drawing.Point(200, 54)
        Me.txtArrivalDay.Name = "txtArrivalDay"
        Me.txtArrivalDay.ReadOnly = True
        Me.txtArrivalDay.Size = New System.Drawing.Size(80, 20)
        Me.txtArrivalDay.TabIndex = 8
        Me.txtArrivalDay.TabStop = False
        Me.txtArrivalDay.Text = ""
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 80)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(84, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Altitude (100 ft):"
        '
        'txtAltitude
        '
        Me.txtAltitude.Location = New System.Drawing.Point(111, 78)
        Me.txtAltitude.MaxLength = 3
        Me.txtAltitude.Name = "txtAltitude"
        Me.txtAltitude.Size = New System.Drawing.Size(80, 20)
        Me.txtAltitude.TabIndex = 9
        Me.txtAltitude.Text = "230"
        Me.txtAltitude.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFlight
        '
        Me.txtFlight.Location = New System.Drawing.Point(111, 102)
        Me.txtFlight.MaxLength = 4
        Me.txtFlight.Name = "txtFlight"
        Me.txtFlight.Size = New System.Drawing.Size(80, 20)
        Me.txtFlight.TabIndex = 10
        Me.txtFlight.Text = ""
        Me.txtFlight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 104)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(78, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Flight Number:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 130)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(36, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Mode:"
        '
        'cboMode
        '
        Me.cboMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMode.Location = New System.Drawing.Point(111, 126)
        Me.cboMode.Name = "cboMode"
        Me.cboMode.Size = New System.Drawing.Size(80, 21)
        Me.cboMode.TabIndex = 12
        '
        'cmdSelectAirport
        '
        Me.cmdSelectAirport.Location = New System.Drawing.Point(200, 6)
        Me.cmdSelectAirport.Name = "cmdSelectAirport"
        Me.cmdSelectAirport.Size = New System.Drawing.Size(21, 20)
        Me.cmdSelectAirport.TabIndex = 2
        Me.cmdSelectAirport.Text = "..."
        '
        'cmdClose
        '
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Location = New System.Drawing.Point(216, 160)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(64, 24)
        Me.cmdClose.TabIndex = 14
        Me.cmdClose.Text = "&Close"
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(144, 160)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(64, 24)
        Me.cmdSave.TabIndex = 13
        Me.cmdSave.Text = "&Save"
        '
        'frmFlightLeg
        '
        Me.AcceptButton = Me.cmdSave
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(290, 191)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmdClose, Me.cmdSave, Me.cmdSelectAirport, Me.cboMode, Me.Label6, Me.txtFlight, Me.Label5, Me.txtAltitude, Me.Label4, Me.txtArrivalDay, Me.txtArrival, Me.Label3, Me.txtDeparture, Me.cboDeparture, Me.Label2, Me.txtAirport, Me.Label1})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFlightLeg"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Edit Leg"
        Me.ResumeLayout(False)

    End Sub

End Class
