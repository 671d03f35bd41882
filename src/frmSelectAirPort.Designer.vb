Partial Class frmSelectAirPort
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents Latitude As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvwAirports As System.Windows.Forms.ListView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Longitude As System.Windows.Forms.ColumnHeader
    Friend WithEvents ICAO As System.Windows.Forms.ColumnHeader
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Elevation As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmdSearch As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents Airport As System.Windows.Forms.ColumnHeader

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lvwAirports = New System.Windows.Forms.ListView
        Me.ICAO = New System.Windows.Forms.ColumnHeader
        Me.Airport = New System.Windows.Forms.ColumnHeader
        Me.Latitude = New System.Windows.Forms.ColumnHeader
        Me.Longitude = New System.Windows.Forms.ColumnHeader
        Me.Elevation = New System.Windows.Forms.ColumnHeader
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.cmdSearch = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lvwAirports
        '
        Me.lvwAirports.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lvwAirports.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ICAO, Me.Airport, Me.Latitude, Me.Longitude, Me.Elevation})
        Me.lvwAirports.FullRowSelect = True
        Me.lvwAirports.GridLines = True
        Me.lvwAirports.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwAirports.HideSelection = False
        Me.lvwAirports.Location = New System.Drawing.Point(8, 40)
        Me.lvwAirports.MultiSelect = False
        Me.lvwAirports.Name = "lvwAirports"
        Me.lvwAirports.Size = New System.Drawing.Size(408, 120)
        Me.lvwAirports.TabIndex = 3
        Me.lvwAirports.View = System.Windows.Forms.View.Details
        '
        'ICAO
        '
        Me.ICAO.Text = "ICAO"
        Me.ICAO.Width = 48
        '
        'Airport
        '
        Me.Airport.Text = "Airport"
        Me.Airport.Width = 120
        '
        'Latitude
        '
        Me.Latitude.Text = "Latitude"
        Me.Latitude.Width = 84
        '
        'Longitude
        '
        Me.Longitude.Text = "Longitude"
        Me.Longitude.Width = 84
        '
        'Elevation
        '
        Me.Elevation.Text = "Elevation"
        Me.Elevation.Width = 48
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Search Airport:"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(96, 6)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(48, 20)
        Me.TextBox1.TabIndex = 1
        Me.TextBox1.Text = ""
        '
        'cmdSearch
        '
        Me.cmdSearch.Location = New System.Drawing.Point(154, 4)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Size = New System.Drawing.Size(64, 24)
        Me.cmdSearch.TabIndex = 2
        Me.cmdSearch.TabStop = False
        Me.cmdSearch.Text = "Search"
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(232, 168)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(88, 24)
        Me.cmdOK.TabIndex = 4
        Me.cmdOK.Text = "OK"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(328, 168)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(88, 24)
        Me.cmdCancel.TabIndex = 5
        Me.cmdCancel.Text = "Cancel"
        '
        'frmSelectAirPort
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(426, 199)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmdCancel, Me.cmdOK, Me.cmdSearch, Me.TextBox1, Me.Label1, Me.lvwAirports})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSelectAirPort"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select Airport"
        Me.ResumeLayout(False)

    End Sub

End Class
