' Lists the aircraft held in a shared traffic object and lets the user add, edit, delete and
' export them. The constructor stores that traffic object, and every handler reads or changes its
' Aircrafts array. Each list row keeps its aircraft in Tag, so the buttons can map selected rows
' back to objects. After any change the Load handler is called again to rebuild the whole list
' from the array. Export writes the selected rows as comma-separated lines to a text file.
Imports System.IO

Public Class frmAircrafts

    Public Sub New(ByRef obTraffic As clsTraffic)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Me.pobTraffic = obTraffic
    End Sub

    ''' <summary>
    ''' Set only by the constructor; the load, add and delete code all assume it is not Nothing.
    ''' </summary>
    Private pobTraffic As clsTraffic = Nothing

    Private Sub frmAircrafts_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Show Progress Form with maximal value total steps
        Dim psp As New MiveVia.Dialogs.SimpleProgressDialog("Loading Aircrafts in Memory to Table...", "Loading Aircrafts to Table ...")

        ' Clear Table
        Dim pobAircraft As clsAircraft = Nothing
        Dim lCount As Integer = 0


        ' ListView leeren
        Me.lvwAircrafts.Items.Clear()

        ' Anzeigen aller Aircraftdaten
        If Not IsNothing(Me.pobTraffic.Aircrafts) Then
            ' A missing array just leaves the list empty.
            For Each pobAircraft In Me.pobTraffic.Aircrafts

                ' Increase counter
                lCount = lCount + 1

                ' Set Progress
                psp.Progress = CInt(lCount / Me.pobTraffic.Aircrafts.Length * 100)

                ' Item hinzufügen
                Dim pobItem As ListViewItem = Me.lvwAircrafts.Items.Add(pobAircraft.Title.Replace("""", ""))
                pobItem.SubItems.Add(pobAircraft.Speed)

                ' Tag holds the aircraft object, which lets edit, delete and export work on the
                ' real object rather than on the row text.
                pobItem.Tag = pobAircraft
            Next
        End If

        ' Close Progress Form
        psp.Close()

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click

        Me.Close()

    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click

        Dim i As Integer = 0
        For i = 0 To Me.lvwAircrafts.SelectedItems.Count - 1
            Me.pobTraffic.RemoveAircraft(CType(Me.lvwAircrafts.SelectedItems(i).Tag, clsAircraft))
        Next

        ' Re-runs the load code so the removed aircraft disappear from the list.
        Me.frmAircrafts_Load(sender, e)

    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click

        Dim frmAdd As New frmAircraft

        If frmAdd.ShowDialog = Windows.Forms.DialogResult.OK Then


            ' Finds the lowest unused "AC#n" ID. For example, with AC#1 and AC#2 present, 1 and 2
            ' are found, and 3 is not, so the ID becomes AC#3.
            Dim lNumber As Integer = 1

            If Me.pobTraffic.Aircrafts Is Nothing Then

                ' With no array yet, this creates one empty slot and the ID stays AC#1.
                ReDim Preserve Me.pobTraffic.Aircrafts(0)

            Else

                Dim lFound As Boolean = True
                While lFound
                    lFound = False
                    Dim index As Integer = 0
                    For index = Me.pobTraffic.Aircrafts.GetLowerBound(0) To Me.pobTraffic.Aircrafts.GetUpperBound(0)
                        If Me.pobTraffic.Aircrafts(index).ID = "AC#" & lNumber Then
                            lFound = True
                            Exit For
                        End If
                    Next

                    If lFound Then
                        lNumber = lNumber + 1
                    End If
                End While

                ' Grows the array by one slot; Preserve keeps the existing aircraft, and the new
                ' aircraft goes into the last index below.
                ReDim Preserve Me.pobTraffic.Aircrafts(Me.pobTraffic.Aircrafts.GetUpperBound(0) + 1)

            End If

            frmAdd.Aircraft.ID = "AC#" & lNumber

            Me.pobTraffic.Aircrafts(Me.pobTraffic.Aircrafts.GetUpperBound(0)) = frmAdd.Aircraft
            Me.frmAircrafts_Load(sender, e)

        End If

    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click

        If Me.lvwAircrafts.FocusedItem Is Nothing Then
            MsgBox("Please select first an Aircraft!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim frmAdd As New frmAircraft
        ' The editor gets the row's own aircraft object, and the list is rebuilt only when the
        ' dialog returns OK.
        frmAdd.Aircraft = CType(Me.lvwAircrafts.FocusedItem.Tag, clsAircraft)

        If frmAdd.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.frmAircrafts_Load(sender, e)
        End If

    End Sub

    Private Sub cmdExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExport.Click


        ' Suggests Aircrafts.txt in the user's Personal folder.
        Me.SaveFileDialog1.FileName = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "Aircrafts.txt")

        If Me.SaveFileDialog1.ShowDialog = DialogResult.OK Then

            Dim pobItem As ListViewItem = Nothing
            Dim pobTextStream As New StreamWriter(Me.SaveFileDialog1.FileName)
            ' Only selected rows are written, one "ID,Speed,Title" line each, and the title keeps
            ' its quotes.
            For Each pobItem In Me.lvwAircrafts.SelectedItems

                Dim pobAircraft As clsAircraft = CType(pobItem.Tag, clsAircraft)

                pobTextStream.WriteLine(pobAircraft.ID & "," & pobAircraft.Speed.ToString & "," & pobAircraft.Title)
            Next
            pobTextStream.Close()


        End If

        ' Sets the current directory back to the program's folder, whether or not a file was
        ' saved.
        ChDir(System.IO.Path.GetDirectoryName(Application.ExecutablePath))

    End Sub

    Private Sub lvwAircrafts_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwAircrafts.DoubleClick

        ' Double-click only opens the editor when the Edit button is enabled.
        If Me.cmdEdit.Enabled Then Me.cmdEdit_Click(sender, e)

    End Sub

    Private Sub lvwAircrafts_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwAircrafts.SelectedIndexChanged

    End Sub
End Class
