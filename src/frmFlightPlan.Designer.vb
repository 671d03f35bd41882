Partial Class frmFlightPlan
#Region " Windows Form Designer generated code "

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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboAircraft = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboRepeat = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtRegistration = New System.Windows.Forms.TextBox()
        Me.cboIFRVFR = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.updPercent = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lvwFlights = New System.Windows.Forms.ListView()
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.cmdEdit = New System.Windows.Forms.Button()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdUp = New System.Windows.Forms.Button()
        Me.cmdDown = New System.Windows.Forms.Button()
        CType(Me.updPercent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Aircraft:"
        '
        'cboAircraft
        '
        Me.cboAircraft.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAircraft.Location = New System.Drawing.Point(117, 5)
        Me.cboAircraft.Name = "cboAircraft"
        Me.cboAircraft.Size = New System.Drawing.Size(160, 21)
        Me.cboAircraft.Sorted = True
        Me.cboAircraft.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(288, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Repeat Period:"
        '
        'cboRepeat
        '
        Me.cboRepeat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRepeat.Items.AddRange(New Object() {"01Hr", "02Hr", "04Hr", "06Hr", "08Hr", "12Hr", "24Hr", "WEEK"})
        Me.cboRepeat.Location = New System.Drawing.Point(384, 5)
        Me.cboRepeat.Name = "cboRepeat"
        Me.cboRepeat.Size = New System.Drawing.Size(64, 21)
        Me.cboRepeat.Sorted = True
        Me.cboRepeat.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 38)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(107, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Aircraft Registration:"
        '
        'txtRegistration
        '
        Me.txtRegistration.Location = New System.Drawing.Point(117, 36)
        Me.txtRegistration.MaxLength = 8
        Me.txtRegistration.Name = "txtRegistration"
        Me.txtRegistration.Size = New System.Drawing.Size(160, 20)
        Me.txtRegistration.TabIndex = 6
        Me.txtRegistration.Text = ""
        '
        'cboIFRVFR
        '
        Me.cboIFRVFR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIFRVFR.Items.AddRange(New Object() {"IFR", "VFR"})
        Me.cboIFRVFR.Location = New System.Drawing.Point(384, 36)
        Me.cboIFRVFR.Name = "cboIFRVFR"
        Me.cboIFRVFR.Size = New System.Drawing.Size(64, 21)
        Me.cboIFRVFR.Sorted = True
        Me.cboIFRVFR.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(288, 39)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "IFR or VFR:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 67)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(46, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Percent:"
        '
        'updPercent
        '
        Me.updPercent.Location = New System.Drawing.Point(117, 64)
        Me.updPercent.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.updPercent.Name = "updPercent"
        Me.updPercent.Size = New System.Drawing.Size(42, 20)
        Me.updPercent.TabIndex = 10
        Me.updPercent.Value = New Decimal(New Integer() {99, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(160, 67)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(14, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "%"
        '
        'lvwFlights
        '
        Me.lvwFlights.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lvwFlights.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10})
        Me.lvwFlights.FullRowSelect = True
        Me.lvwFlights.GridLines = True
        Me.lvwFlights.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwFlights.HideSelection = False
        Me.lvwFlights.Location = New System.Drawing.Point(8, 96)
        Me.lvwFlights.Name = "lvwFlights"
        Me.lvwFlights.Size = New System.Drawing.Size(440, 128)
        Me.lvwFlights.TabIndex = 12
        Me.lvwFlights.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Departure"
        Me.ColumnHeader5.Width = 72
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Arrival"
        Me.ColumnHeader6.Width = 72
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Altitude"
        Me.ColumnHeader7.Width = 48
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Mode"
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Flight N°"
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Destination"
        '
        'cmdAdd
        '
        Me.cmdAdd.Location = New System.Drawing.Point(8, 232)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(48, 24)
        Me.cmdAdd.TabIndex = 13
        Me.cmdAdd.Text = "&New"
        '
        'cmdEdit
        '
        Me.cmdEdit.Location = New System.Drawing.Point(64, 232)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(48, 24)
        Me.cmdEdit.TabIndex = 14
        Me.cmdEdit.Text = "&Open"
        '
        'cmdDelete
        '
        Me.cmdDelete.Location = New System.Drawing.Point(120, 232)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(48, 24)
        Me.cmdDelete.TabIndex = 15
        Me.cmdDelete.Text = "&Delete"
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(312, 232)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(64, 24)
        Me.cmdSave.TabIndex = 16
        Me.cmdSave.Text = "&Save"
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(384, 232)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(64, 24)
        Me.cmdClose.TabIndex = 17
        Me.cmdClose.Text = "&Close"
        '
        'cmdUp
        '
        Me.cmdUp.Location = New System.Drawing.Point(176, 232)
        Me.cmdUp.Name = "cmdUp"
        Me.cmdUp.Size = New System.Drawing.Size(48, 24)
        Me.cmdUp.TabIndex = 18
        Me.cmdUp.Text = "&Up"
        '
        'cmdDown
        '
        Me.cmdDown.Location = New System.Drawing.Point(232, 232)
        Me.cmdDown.Name = "cmdDown"
        Me.cmdDown.Size = New System.Drawing.Size(48, 24)
        Me.cmdDown.TabIndex = 19
        Me.cmdDown.Text = "Do&wn"
        '
        'frmFlightPlan
        '
        Me.AcceptButton = Me.cmdSave
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(456, 263)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmdDown, Me.cmdUp, Me.cmdClose, Me.cmdSave, Me.cmdDelete, Me.cmdEdit, Me.cmdAdd, Me.lvwFlights, Me.Label6, Me.Label5, Me.Label4, Me.Label3, Me.Label2, Me.Label1, Me.updPercent, Me.cboIFRVFR, Me.txtRegistration, Me.cboRepeat, Me.cboAircraft})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFlightPlan"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Edit Flight Plan"
        CType(Me.updPercent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region

    Friend WithEvents cmdUp As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents cmdEdit As System.Windows.Forms.Button
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboAircraft As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtRegistration As System.Windows.Forms.TextBox
    Friend WithEvents cboIFRVFR As System.Windows.Forms.ComboBox
    Friend WithEvents cboRepeat As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents updPercent As System.Windows.Forms.NumericUpDown
    Friend WithEvents lvwFlights As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdDown As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
End Class
