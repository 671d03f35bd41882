Partial Class frmAircrafts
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
    Friend WithEvents cmdEdit As System.Windows.Forms.Button
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents Title As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvwAircrafts As System.Windows.Forms.ListView
    Friend WithEvents cmdExport As System.Windows.Forms.Button
    Friend WithEvents Speed As System.Windows.Forms.ColumnHeader
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lvwAircrafts = New System.Windows.Forms.ListView
        Me.Title = New System.Windows.Forms.ColumnHeader
        Me.Speed = New System.Windows.Forms.ColumnHeader
        Me.cmdClose = New System.Windows.Forms.Button
        Me.cmdAdd = New System.Windows.Forms.Button
        Me.cmdEdit = New System.Windows.Forms.Button
        Me.cmdDelete = New System.Windows.Forms.Button
        Me.cmdExport = New System.Windows.Forms.Button
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.SuspendLayout()
        '
        'lvwAircrafts
        '
        Me.lvwAircrafts.Anchor = ((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Top) _
                    Or System.Windows.Forms.AnchorStyles.Bottom)
        Me.lvwAircrafts.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Title, Me.Speed})
        Me.lvwAircrafts.FullRowSelect = True
        Me.lvwAircrafts.GridLines = True
        Me.lvwAircrafts.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwAircrafts.HideSelection = False
        Me.lvwAircrafts.Location = New System.Drawing.Point(8, 8)
        Me.lvwAircrafts.Name = "lvwAircrafts"
        Me.lvwAircrafts.Size = New System.Drawing.Size(320, 312)
        Me.lvwAircrafts.TabIndex = 3
        Me.lvwAircrafts.View = System.Windows.Forms.View.Details
        '
        'Title
        '
        Me.Title.Text = "Title"
        Me.Title.Width = 240
        '
        'Speed
        '
        Me.Speed.Text = "Speed"
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Location = New System.Drawing.Point(338, 296)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(104, 24)
        Me.cmdClose.TabIndex = 8
        Me.cmdClose.Text = "&Close"
        '
        'cmdAdd
        '
        Me.cmdAdd.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.cmdAdd.Location = New System.Drawing.Point(338, 8)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(104, 24)
        Me.cmdAdd.TabIndex = 4
        Me.cmdAdd.Text = "&New Aircraft"
        '
        'cmdEdit
        '
        Me.cmdEdit.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.cmdEdit.Location = New System.Drawing.Point(338, 40)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(104, 24)
        Me.cmdEdit.TabIndex = 5
        Me.cmdEdit.Text = "&Open Aircraft"
        '
        'cmdDelete
        '
        Me.cmdDelete.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.cmdDelete.Location = New System.Drawing.Point(338, 72)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(104, 24)
        Me.cmdDelete.TabIndex = 6
        Me.cmdDelete.Text = "&Delete Aircrafts"
        '
        'cmdExport
        '
        Me.cmdExport.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.cmdExport.Location = New System.Drawing.Point(338, 168)
        Me.cmdExport.Name = "cmdExport"
        Me.cmdExport.Size = New System.Drawing.Size(104, 32)
        Me.cmdExport.TabIndex = 7
        Me.cmdExport.Text = "&Export selected Aircrafts"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.FileName = ".txt"
        Me.SaveFileDialog1.Filter = "ATC Files (*.txt)|*.txt|All Files|*.*"
        Me.SaveFileDialog1.Title = "Export Aircrafts"
        '
        'frmAircrafts
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(450, 325)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmdExport, Me.cmdDelete, Me.cmdEdit, Me.cmdAdd, Me.cmdClose, Me.lvwAircrafts})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAircrafts"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Edit Aircrafts"
        Me.ResumeLayout(False)

    End Sub

End Class
