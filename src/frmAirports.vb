''' <summary>
''' Windows form that shows the airports of a clsTraffic object in a list view and lets the user
''' search, add, edit, delete and export them. The constructor keeps the traffic object, and the
''' Load handler rebuilds the table from its Airports array, storing each clsAirport in its row's
''' Tag. The add, edit and delete handlers change the data and then call the Load handler again to
''' refresh the table. Add and edit go through a frmAirport dialog that is given the traffic
''' object's ICAOFileText.
''' </summary>
Public Class frmAirports
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Set by the constructor; the Load handler uses it without a check, so it must not be Nothing.
    ''' </summary>
    Private pobTraffic As clsTraffic = Nothing

    Sub New(ByRef obTraffic As clsTraffic)
        MyBase.New()

        'this call is required by the windows form designer.
        InitializeComponent()

        'add any initialization after the initializecomponent() call
        pobTraffic = obTraffic
    End Sub

    Private Sub frmAirports_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim objProgressDlg As New MiveVia.Dialogs.SimpleProgressDialog("Loading Airports in Memory to Table...", "Loading Airports to Table ...")
        Dim objAirport As clsAirport = Nothing
        Dim lngCount As Integer = 0

        Dim objListviewItem As ListViewItem

        ' Clearing first lets the later calls from add, edit and delete rebuild the table instead
        ' of appending duplicate rows.
        lvwAirports.Items.Clear()

        If Not IsNothing(pobTraffic.Airports) Then
            For Each objAirport In pobTraffic.Airports
                lngCount += 1
                ' Percentage of airports loaded so far, e.g. the 3rd of 4 airports gives CInt(0.75
                ' * 100) = 75.
                objProgressDlg.Progress = CInt((lngCount / pobTraffic.Airports.Length) * 100)
                objListviewItem = lvwAirports.Items.Add(objAirport.ICAOCode)
                objListviewItem.SubItems.Add(objAirport.AirportName)
                objListviewItem.SubItems.Add(objAirport.Latitude)
                objListviewItem.SubItems.Add(objAirport.Longitude)
                objListviewItem.SubItems.Add(CStr(objAirport.Elevation))
                ' Delete, edit and export read the airport object from the Tag rather than from
                ' the displayed text.
                objListviewItem.Tag = objAirport
            Next
        End If

        objProgressDlg.Close()
    End Sub

    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        Dim i As Integer = 0
        For i = 0 To lvwAirports.Items.Count - 1
            ' Case-sensitive substring match on the ICAO column only, and the first match wins; an
            ' empty search text matches the first row, since IndexOf("") is 0.
            If lvwAirports.Items(i).Text.IndexOf(TextBox1.Text) > -1 Then
                lvwAirports.SelectedItems.Clear()

                lvwAirports.Items(i).Focused = True
                lvwAirports.Items(i).Selected = True
                lvwAirports.Select()

                SendKeys.SendWait("{LEFT}")
                Exit Sub
            End If
        Next
    End Sub

    Private Sub TextBox1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Enter
        ' While the search box has focus, Enter runs the search.
        Me.AcceptButton = cmdSearch
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Dim i As Integer = 0
        Dim obAirport As clsAirport

        ' The list view is untouched until the reload below, so the selected items stay valid
        ' while each is removed.
        For i = 0 To lvwAirports.SelectedItems.Count - 1
            obAirport = CType(lvwAirports.SelectedItems(i).Tag, clsAirport)
            pobTraffic.RemoveAirport(obAirport)
        Next

        frmAirports_Load(sender, e)
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Dim objAirportDialog As New frmAirport()

        objAirportDialog.ICAOFileText = pobTraffic.ICAOFileText
        If objAirportDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If pobTraffic.Airports Is Nothing Then
                ' Airports is Nothing, so a one-element array is created; otherwise it grows by
                ' one, e.g. an upper bound of 4 becomes 5 and the new airport goes to index 5.
                ReDim Preserve pobTraffic.Airports(0)
            Else
                ReDim Preserve pobTraffic.Airports(pobTraffic.Airports.GetUpperBound(0) + 1)
            End If
            pobTraffic.Airports(pobTraffic.Airports.GetUpperBound(0)) = objAirportDialog.Airport
            frmAirports_Load(sender, e)
        End If
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        If lvwAirports.FocusedItem Is Nothing Then
            MsgBox("Please select first an Airport!", MsgBoxStyle.Exclamation)
        Else
            Dim objAirportDialog As New frmAirport()

            objAirportDialog.ICAOFileText = pobTraffic.ICAOFileText
            ' The dialog gets the object from the focused row, and the table is reloaded on OK to
            ' show its current values.
            objAirportDialog.Airport = CType(lvwAirports.FocusedItem.Tag, clsAirport)
            If objAirportDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                frmAirports_Load(sender, e)
            End If
        End If
    End Sub

    Private Sub cmdExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExport.Click
        SaveFileDialog1.FileName = System.IO.Path.Combine(System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyDocuments), "Airports.txt")
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim objListviewItem As ListViewItem = Nothing
            Dim objWriter As New System.IO.StreamWriter(SaveFileDialog1.FileName)
            Dim obAirport As clsAirport
            ' Only selected rows are written, as ICAO, latitude, longitude, elevation separated by
            ' commas; the airport name is not exported.
            For Each objListviewItem In lvwAirports.SelectedItems
                obAirport = CType(objListviewItem.Tag, clsAirport)
                objWriter.WriteLine(obAirport.ICAOCode & "," & obAirport.Latitude & "," & obAirport.Longitude & "," & obAirport.Elevation.ToString)
            Next
            objWriter.Close()
        End If
        ' Runs whether or not the dialog was confirmed, restoring the executable's folder as the
        ' current directory.
        ChDir(System.IO.Path.GetDirectoryName(Application.ExecutablePath))
    End Sub

    Private Sub lvwAirports_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwAirports.DoubleClick
        ' Double-click edits only when the Edit button is enabled.
        If cmdEdit.Enabled = True Then
            Call cmdEdit_Click(sender, e)
        End If
    End Sub
End Class
