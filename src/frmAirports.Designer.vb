Partial Class frmAirports
#Region " Windows Form Designer generated code "

	Friend WithEvents Airport As System.Windows.Forms.ColumnHeader
	Friend WithEvents cmdClose As System.Windows.Forms.Button
	Friend WithEvents cmdAdd As System.Windows.Forms.Button
	Friend WithEvents Elevation As System.Windows.Forms.ColumnHeader
	Friend WithEvents cmdEdit As System.Windows.Forms.Button
	Friend WithEvents cmdDelete As System.Windows.Forms.Button
	Friend WithEvents cmdExport As System.Windows.Forms.Button
	Friend WithEvents Longitude As System.Windows.Forms.ColumnHeader
	Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
	Friend WithEvents lvwAirports As System.Windows.Forms.ListView
	Friend WithEvents ICAO As System.Windows.Forms.ColumnHeader
	Friend WithEvents Latitude As System.Windows.Forms.ColumnHeader
	Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
	Friend WithEvents cmdSearch As System.Windows.Forms.Button
	Friend WithEvents Label1 As System.Windows.Forms.Label

	'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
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
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.lvwAirports = New System.Windows.Forms.ListView
		Me.ICAO = New System.Windows.Forms.ColumnHeader
		Me.Airport = New System.Windows.Forms.ColumnHeader
		Me.Latitude = New System.Windows.Forms.ColumnHeader
		Me.Longitude = New System.Windows.Forms.ColumnHeader
		Me.Elevation = New System.Windows.Forms.ColumnHeader
		Me.Label1 = New System.Windows.Forms.Label
		Me.TextBox1 = New System.Windows.Forms.TextBox
		Me.cmdSearch = New System.Windows.Forms.Button
		Me.cmdClose = New System.Windows.Forms.Button
		Me.cmdAdd = New System.Windows.Forms.Button
		Me.cmdEdit = New System.Windows.Forms.Button
		Me.cmdDelete = New System.Windows.Forms.Button
		Me.cmdExport = New System.Windows.Forms.Button
		Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
		Me.SuspendLayout()
		'
		'lvwAirports
		'
		Me.lvwAirports.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left)
		Me.lvwAirports.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ICAO, Me.Airport, Me.Latitude, Me.Longitude, Me.Elevation})
		Me.lvwAirports.FullRowSelect = True
		Me.lvwAirports.GridLines = True
		Me.lvwAirports.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
		Me.lvwAirports.HideSelection = False
		Me.lvwAirports.Location = New System.Drawing.Point(8, 40)
		Me.lvwAirports.Name = "lvwAirports"
		Me.lvwAirports.Size = New System.Drawing.Size(408, 280)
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
		Me.cmdSearch.Text = "Search"
		'
		'cmdClose
		'
		Me.cmdClose.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
		Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdClose.Location = New System.Drawing.Point(422, 296)
		Me.cmdClose.Name = "cmdClose"
		Me.cmdClose.Size = New System.Drawing.Size(96, 24)
		Me.cmdClose.TabIndex = 8
		Me.cmdClose.Text = "&Close"
		'
		'cmdAdd
		'
		Me.cmdAdd.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
		Me.cmdAdd.Location = New System.Drawing.Point(422, 40)
		Me.cmdAdd.Name = "cmdAdd"
		Me.cmdAdd.Size = New System.Drawing.Size(96, 24)
		Me.cmdAdd.TabIndex = 4
		Me.cmdAdd.Text = "&New Airport"
		'
		'cmdEdit
		'
		Me.cmdEdit.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
		Me.cmdEdit.Location = New System.Drawing.Point(422, 72)
		Me.cmdEdit.Name = "cmdEdit"
		Me.cmdEdit.Size = New System.Drawing.Size(96, 24)
		Me.cmdEdit.TabIndex = 5
		Me.cmdEdit.Text = "&Open Airport"
		'
		'cmdDelete
		'
		Me.cmdDelete.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
		Me.cmdDelete.Location = New System.Drawing.Point(422, 104)
		Me.cmdDelete.Name = "cmdDelete"
		Me.cmdDelete.Size = New System.Drawing.Size(96, 24)
		Me.cmdDelete.TabIndex = 6
		Me.cmdDelete.Text = "&Delete Airports"
		'
		'cmdExport
		'
		Me.cmdExport.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
		Me.cmdExport.Location = New System.Drawing.Point(422, 184)
		Me.cmdExport.Name = "cmdExport"
		Me.cmdExport.Size = New System.Drawing.Size(96, 34)
		Me.cmdExport.TabIndex = 7
		Me.cmdExport.Text = "&Export selected Airports"
		'
		'SaveFileDialog1
		'
		Me.SaveFileDialog1.FileName = ".txt"
		Me.SaveFileDialog1.Filter = "ATC Files (*.txt)|*.txt|All Files|*.*"
		Me.SaveFileDialog1.Title = "Export Airports"
		'
		'frmAirports
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.CancelButton = Me.cmdClose
		Me.ClientSize = New System.Drawing.Size(522, 325)
		Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmdExport, Me.cmdDelete, Me.cmdEdit, Me.cmdAdd, Me.cmdClose, Me.cmdSearch, Me.TextBox1, Me.Label1, Me.lvwAirports})
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmAirports"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Edit Airports"
		Me.ResumeLayout(False)

	End Sub

#End Region
End Class
