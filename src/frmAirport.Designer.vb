Partial Class frmAirport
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtICAO = New System.Windows.Forms.TextBox
        Me.txtAirport = New System.Windows.Forms.TextBox
        Me.cboLatitude = New System.Windows.Forms.ComboBox
        Me.txtLatitude1 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtLatitude2 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtLatitude3 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtLongitude3 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtLongitude2 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtLongitude1 = New System.Windows.Forms.TextBox
        Me.cboLongitude = New System.Windows.Forms.ComboBox
        Me.txtElevation = New System.Windows.Forms.TextBox
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "ICAO Code:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Airport Name:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Fix Latitude:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 80)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(75, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Fix Longitude:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 104)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(54, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Elevation:"
        '
        'txtICAO
        '
        Me.txtICAO.Location = New System.Drawing.Point(96, 5)
        Me.txtICAO.Name = "txtICAO"
        Me.txtICAO.Size = New System.Drawing.Size(104, 20)
        Me.txtICAO.TabIndex = 5
        Me.txtICAO.Text = ""
        '
        'txtAirport
        '
        Me.txtAirport.Location = New System.Drawing.Point(96, 29)
        Me.txtAirport.Name = "txtAirport"
        Me.txtAirport.ReadOnly = True
        Me.txtAirport.Size = New System.Drawing.Size(192, 20)
        Me.txtAirport.TabIndex = 6
        Me.txtAirport.Text = ""
        '
        'cboLatitude
        '
        Me.cboLatitude.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLatitude.Items.AddRange(New Object() {"N", "S"})
        Me.cboLatitude.Location = New System.Drawing.Point(96, 54)
        Me.cboLatitude.Name = "cboLatitude"
        Me.cboLatitude.Size = New System.Drawing.Size(40, 21)
        Me.cboLatitude.TabIndex = 7
        '
        'txtLatitude1
        '
        Me.txtLatitude1.Location = New System.Drawing.Point(144, 54)
        Me.txtLatitude1.MaxLength = 2
        Me.txtLatitude1.Name = "txtLatitude1"
        Me.txtLatitude1.Size = New System.Drawing.Size(26, 20)
        Me.txtLatitude1.TabIndex = 8
        Me.txtLatitude1.Text = "0"
        Me.txtLatitude1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(170, 56)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(9, 13)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "*"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(205, 56)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(7, 13)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "."
        '
        'txtLatitude2
        '
        Me.txtLatitude2.Location = New System.Drawing.Point(180, 54)
        Me.txtLatitude2.MaxLength = 2
        Me.txtLatitude2.Name = "txtLatitude2"
        Me.txtLatitude2.Size = New System.Drawing.Size(24, 20)
        Me.txtLatitude2.TabIndex = 10
        Me.txtLatitude2.Text = "0"
        Me.txtLatitude2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(240, 56)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(8, 13)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "''"
        '
        'txtLatitude3
        '
        Me.txtLatitude3.Location = New System.Drawing.Point(216, 54)
        Me.txtLatitude3.MaxLength = 2
        Me.txtLatitude3.Name = "txtLatitude3"
        Me.txtLatitude3.Size = New System.Drawing.Size(24, 20)
        Me.txtLatitude3.TabIndex = 12
        Me.txtLatitude3.Text = "0"
        Me.txtLatitude3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(240, 80)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(8, 13)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "''"
        '
        'txtLongitude3
        '
        Me.txtLongitude3.Location = New System.Drawing.Point(216, 78)
        Me.txtLongitude3.MaxLength = 2
        Me.txtLongitude3.Name = "txtLongitude3"
        Me.txtLongitude3.Size = New System.Drawing.Size(24, 20)
        Me.txtLongitude3.TabIndex = 19
        Me.txtLongitude3.Text = "0"
        Me.txtLongitude3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(208, 80)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(7, 13)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "."
        '
        'txtLongitude2
        '
        Me.txtLongitude2.Location = New System.Drawing.Point(180, 78)
        Me.txtLongitude2.MaxLength = 2
        Me.txtLongitude2.Name = "txtLongitude2"
        Me.txtLongitude2.Size = New System.Drawing.Size(24, 20)
        Me.txtLongitude2.TabIndex = 17
        Me.txtLongitude2.Text = "0"
        Me.txtLongitude2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(170, 80)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(9, 13)
        Me.Label11.TabIndex = 16
        Me.Label11.Text = "*"
        '
        'txtLongitude1
        '
        Me.txtLongitude1.Location = New System.Drawing.Point(144, 78)
        Me.txtLongitude1.MaxLength = 3
        Me.txtLongitude1.Name = "txtLongitude1"
        Me.txtLongitude1.Size = New System.Drawing.Size(26, 20)
        Me.txtLongitude1.TabIndex = 15
        Me.txtLongitude1.Text = "0"
        Me.txtLongitude1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cboLongitude
        '
        Me.cboLongitude.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLongitude.Items.AddRange(New Object() {"E", "W"})
        Me.cboLongitude.Location = New System.Drawing.Point(96, 78)
        Me.cboLongitude.Name = "cboLongitude"
        Me.cboLongitude.Size = New System.Drawing.Size(40, 21)
        Me.cboLongitude.TabIndex = 14
        '
        'txtElevation
        '
        Me.txtElevation.Location = New System.Drawing.Point(96, 102)
        Me.txtElevation.Name = "txtElevation"
        Me.txtElevation.Size = New System.Drawing.Size(56, 20)
        Me.txtElevation.TabIndex = 21
        Me.txtElevation.Text = "0"
        Me.txtElevation.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(104, 136)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(88, 24)
        Me.cmdSave.TabIndex = 22
        Me.cmdSave.Text = "&Save"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(200, 136)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(88, 24)
        Me.cmdCancel.TabIndex = 23
        Me.cmdCancel.Text = "Cancel"
        '
        'frmAirport
        '
        Me.AcceptButton = Me.cmdSave
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(298, 167)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmdCancel, Me.cmdSave, Me.txtElevation, Me.Label9, Me.txtLongitude3, Me.Label10, Me.txtLongitude2, Me.Label11, Me.txtLongitude1, Me.cboLongitude, Me.Label8, Me.txtLatitude3, Me.Label7, Me.txtLatitude2, Me.Label6, Me.txtLatitude1, Me.cboLatitude, Me.txtAirport, Me.txtICAO, Me.Label5, Me.Label4, Me.Label3, Me.Label2, Me.Label1})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAirport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Edit Airport"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtElevation As System.Windows.Forms.TextBox
    Friend WithEvents cboLongitude As System.Windows.Forms.ComboBox
    Friend WithEvents txtLongitude1 As System.Windows.Forms.TextBox
    Friend WithEvents txtLongitude2 As System.Windows.Forms.TextBox
    Friend WithEvents txtLongitude3 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtLatitude3 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtLatitude2 As System.Windows.Forms.TextBox
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtLatitude1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboLatitude As System.Windows.Forms.ComboBox
    Friend WithEvents txtAirport As System.Windows.Forms.TextBox
    Friend WithEvents txtICAO As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
