' A modal picker that lists every airport of the traffic object given to the constructor, lets the
' user find one by code or name, and returns the chosen airport through AirportItem. Load fills
' one row per airport and keeps the airport object in the row's Tag. OK copies the focused row's
' Tag into the private field and closes with DialogResult.OK. Cancel closes with
' DialogResult.Cancel and does not set the field, so a caller should read AirportItem only after
' an OK result.
Option Explicit On 

Public Class frmSelectAirPort
    Inherits System.Windows.Forms.Form
#Region "Constructors"
    Public Sub New(ByRef obTraffic As clsTraffic)
        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()
        pobTraffic = obTraffic
        ' Add any initialization after the InitializeComponent() call
    End Sub
#End Region
#Region "Public Properties"
    Public ReadOnly Property AirportItem() As clsAirport
        Get
            Return pobAirport
        End Get
    End Property
#End Region
#Region "Form Event Handlers"
    Private Sub frmSelectAirPort_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lvw As System.Windows.Forms.ListViewItem
        Dim loApt As clsAirport
        Dim lnCount As Integer
        Dim obProgress As New Dialogs.SimpleProgressDialog("Loading Airports in Memory to Table...", "Loading Airports to Table ...")
        loApt = Nothing
        lnCount = 0
        lvwAirports.Items.Clear()

        If Not IsNothing(pobTraffic.Airports) Then
            For Each loApt In pobTraffic.Airports
                lnCount = lnCount + 1
                ' Division here is floating-point, e.g. row 50 of 200 gives 25. The loop is skipped
                ' when there are no airports, so there is no division by zero.
                obProgress.Progress = (lnCount / pobTraffic.Airports.Length) * 100
                lvw = Me.lvwAirports.Items.Add(loApt.ICAOCode)
                lvw.SubItems.Add(UCase(loApt.AirportName))
                lvw.SubItems.Add(loApt.Latitude)
                lvw.SubItems.Add(loApt.Longitude)
                lvw.SubItems.Add(CStr(loApt.Elevation))
                ' The row's Tag carries the airport object itself, so OK can return it without
                ' looking it up again from the shown text.
                lvw.Tag = loApt
            Next loApt
        End If
        obProgress.Close()
        ' Running the selection handler once sets the first state of the OK button, which is
        ' disabled while no row has focus.
        lvwAirports_SelectedIndexChanged(sender, e)
    End Sub
    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        Dim lnCount As Integer
        For lnCount = 0 To lvwAirports.Items.Count - 1
            ' The search text is upper-cased and matched as a substring. The name column was
            ' upper-cased at load, so name matching ignores case. The code column was not. An
            ' empty box matches the first row, since IndexOf of an empty string returns 0.
            If lvwAirports.Items(lnCount).Text.IndexOf(UCase(TextBox1.Text)) > -1 Or lvwAirports.Items(lnCount).SubItems(1).Text.IndexOf(UCase(TextBox1.Text)) > -1 Then
                lvwAirports.SelectedItems.Clear()
                lvwAirports.Items(lnCount).Focused = True
                lvwAirports.Items(lnCount).Selected = True
                lvwAirports.Select()
                SendKeys.SendWait("{LEFT}")
                Exit For
            End If
        Next
    End Sub
    Private Sub TextBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.Enter
        ' Enter runs the search while the user types here and confirms the choice while the list
        ' has focus.
        Me.AcceptButton = cmdSearch
    End Sub
    Private Sub lvwAirports_SelectedIndexChanged(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) _
                                Handles lvwAirports.SelectedIndexChanged
        cmdOK.Enabled = Not IsNothing(lvwAirports.FocusedItem)
    End Sub
    Private Sub lvwAirports_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwAirports.Enter
        Me.AcceptButton = Me.cmdOK
    End Sub
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' FocusedItem is not Nothing here because OK is enabled only when a row has focus.
        pobAirport = CType(Me.lvwAirports.FocusedItem.Tag, clsAirport)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub lvwAirports_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwAirports.DoubleClick
        ' The enabled check keeps a double-click from reaching OK when no row has focus.
        If cmdOK.Enabled Then cmdOK_Click(sender, e)
    End Sub
#End Region
#Region "Private Members"
    Private pobTraffic As clsTraffic = Nothing
    Private pobAirport As clsAirport = Nothing
#End Region
End Class
