' Turns one or more faces picked in the 3D view into a datum in the tolerance data. Initialize
' binds the dialog to the explorer control, saves the current view mode, switches to face picking,
' and subscribes to face-pick and view-mode events. FormClosing restores that view mode and
' removes both handlers. Picked faces collect in lstFace. OK creates the datum on the first face
' with the chosen label and material condition, attaches the remaining faces, then refreshes the
' control. Initialize must run before any other handler, since they all use oCtl.
Option Strict Off
Option Explicit On
Friend Class DlgMakeDatum
	Inherits System.Windows.Forms.Form
	Private oCtl As CtlSTEPNCExplore
	Private oStp As StpData

    Public Sub Initialize(ByRef ctl As CtlSTEPNCExplore)
        oCtl = ctl
        oStp = ctl.Data

        lstFace.Initialize(ctl)
        lstFace.LoadNone()

        ctl.ViewCtl.ClearSelection()

        Dim strLabel As String
        strLabel = ""

        ' The mode is saved before the switch so Cancel and FormClosing can restore it.
        ' ViewModeChanged is called directly because its event handler is not attached until the
        ' next lines.
        saved_viewmode = oCtl.ViewMode
        oCtl.ViewMode = CtlSTEPNCExplore.VIEW_PICK_FACE
        ViewModeChanged(Me)
        AddHandler oCtl.ViewCtl.PickFace, AddressOf Me.ViewPickFace
        AddHandler oCtl.ViewModeChanged, AddressOf Me.ViewModeChanged


        ' Load the datums selection options
        If oStp.oTol.GetDatumUsingLabel("A", strLabel) = 0 Then
            optDatumA.Checked = True
        ElseIf oStp.oTol.GetDatumUsingLabel("B", strLabel) = 0 Then
            optDatumB.Checked = True
        ElseIf oStp.oTol.GetDatumUsingLabel("C", strLabel) = 0 Then
            optDatumC.Checked = True
        Else
            optDatumOther.Checked = True
        End If

        txtDatLab.Text = ""

        ' If both stored settings are False, None stays selected.
        optNone.Checked = True
        'force 1st select
        optLMC.Checked = UserSettings.QueryBoolean("Make Datum", "LMC", False)
        optMMC.Checked = UserSettings.QueryBoolean("Make Datum", "MMC", False)

    End Sub

    Private Sub DlgMakeNewDatum_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Errors while restoring the mode or unsubscribing are ignored so closing is never
        ' blocked.
        On Error Resume Next
        oCtl.ViewMode = saved_viewmode
        RemoveHandler oCtl.ViewCtl.PickFace, AddressOf Me.ViewPickFace
        RemoveHandler oCtl.ViewModeChanged, AddressOf Me.ViewModeChanged
    End Sub

    Private Sub ViewPickFace(ByVal sender As Object, ByVal e As AxSTEPNCLib._IGeomViewEvents_PickFaceEvent)
        ' Each pick appends the face's entity id; focus returns to the dialog so picking can
        ' continue from it.
        lstFace.AddFace(e.eid)
        Me.Focus()
    End Sub

    Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click
        ' FormClosing restores the mode again, which is harmless.
        oCtl.ViewMode = saved_viewmode
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub OK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
        If lstFace.Count = 0 Then
            MsgBox("Please pick a face for the datum", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If optDatumOther.Checked And txtDatLab.Text.Trim() = "" Then
            MsgBox("Please specify a label for the datum", MsgBoxStyle.Exclamation)
            txtDatLab.Focus()
            Exit Sub
        End If

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.Refresh()

        ' First face
        Dim strLabel As String
        Dim out_lngToltype As Integer
        Dim lngEid As Integer
        ' The first picked face creates the datum; later faces join it. For picks [12, 40, 41],
        ' face 12 creates the datum and faces 40 and 41 are added to it.
        lngEid = lstFace.Item(0)
        strLabel = ""

        If optDatumA.Checked Then
            strLabel = "A"
        ElseIf optDatumB.Checked Then
            strLabel = "B"
        ElseIf optDatumC.Checked Then
            strLabel = "C"
        ElseIf optDatumOther.Checked Then
            strLabel = txtDatLab.Text.Trim()
        End If

        ' From here on, runtime errors do not raise. Failures show up only as a zero return or
        ' through Err.Number.
        On Error Resume Next
        If strLabel <> "" Then
            If optMMC.Checked Then
                out_lngToltype = oStp.oTol.AddDatumMax(strLabel, lngEid)
            ElseIf optLMC.Checked Then
                out_lngToltype = oStp.oTol.AddDatumLeast(strLabel, lngEid)
            Else
                out_lngToltype = oStp.oTol.AddDatum(strLabel, lngEid)
            End If
            ' A zero result counts as failure. The dialog stays open so the user can change the
            ' choices and retry.
            If out_lngToltype = 0 Then
                Me.Cursor = System.Windows.Forms.Cursors.Default
                MsgBox("Could not create the datum", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If

        ' All other faces, but first face to add more faces to the datum polyline
        If lstFace.Count > 1 Then
            Dim i As Integer
            For i = 1 To lstFace.Count - 1
                oStp.oTol.AddFaceToCalloutAdd(out_lngToltype, lstFace.Item(i))
                ' Stops at the first face that fails; the datum and any faces already added
                ' remain.
                If Err.Number <> 0 Then
                    MsgBox("Could not add face #" & lstFace.Item(i) & " to the new datum", MsgBoxStyle.Exclamation)
                    Exit For
                End If
            Next i
        End If

        oCtl.ViewCtl.ClearSelection()

        ' Other listeners reload the tolerances before the control redraws its checkboxes and face
        ' colors.
        oStp.NotifyToleranceReload(Me, True)

        'force refresh of checkboxes
        oCtl.RefreshDatumCheckboxes()

        oCtl.RefreshFaceColors()

        ' The material-condition choice is saved only on success, so the next Initialize
        ' preselects it.
        UserSettings.SaveBoolean("Make Datum", "MMC", optMMC.Checked)
        UserSettings.SaveBoolean("Make Datum", "LMC", optLMC.Checked)

        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub txtDatLab_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDatLab.TextChanged
        ' Typing a custom label selects Other automatically.
        optDatumOther.Checked = True
    End Sub
    ''' <summary>
    ''' The list's pick button puts the view back into face-pick mode.
    ''' </summary>
    Private Sub lstFace_EnablePickClick(ByVal sender As Object) Handles lstFace.EnablePickClick
        oCtl.ViewMode = CtlSTEPNCExplore.VIEW_PICK_FACE
    End Sub

    Private Sub ViewModeChanged(ByVal sender As Object)
        ' Keeps the three toolbar buttons in step with the view mode, whether it was changed here
        ' or elsewhere.
        Dim vm As Integer = oCtl.ViewMode
        tb_rotate.Checked = (vm = CtlSTEPNCExplore.VIEW_ROTATE)
        tb_pan.Checked = (vm = CtlSTEPNCExplore.VIEW_PAN)
        tb_pickface.Checked = (vm = CtlSTEPNCExplore.VIEW_PICK_FACE)
    End Sub

    Private Sub Orbit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_rotate.Click
        oCtl.ViewMode = CtlSTEPNCExplore.VIEW_ROTATE
    End Sub

    Private Sub Pan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_pan.Click
        oCtl.ViewMode = CtlSTEPNCExplore.VIEW_PAN
    End Sub

    Private Sub PickFace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_pickface.Click
        oCtl.ViewMode = CtlSTEPNCExplore.VIEW_PICK_FACE
    End Sub

    ''' <summary>
    ''' Holds the view mode that was active when Initialize ran.
    ''' </summary>
    Private saved_viewmode As Integer

End Class
