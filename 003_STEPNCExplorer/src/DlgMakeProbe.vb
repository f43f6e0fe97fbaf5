''' <summary>
''' Plans probing of the faces picked in the view. Each face becomes a workplan of probe points,
''' added at the end of the main workplan.
''' </summary>
Friend Class DlgMakeProbe
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The explorer control this dialog works through: its view supplies the picked faces, its Data
    ''' supplies the design, and its view mode is borrowed from the caller while the dialog is open.
    ''' </summary>
    Private oCtl As CtlSTEPNCExplore
    Private oStp As StpData
    ''' <summary>
    ''' The view mode that was in force before Initialize switched the view to face picking.
    ''' FormClosing writes it back so the caller's mode returns whichever button closes the dialog.
    ''' </summary>
    Private saved_viewmode As Integer

    ''' <summary>
    ''' Must be called once before the dialog is shown. It empties the face list and clears any
    ''' earlier selection in the view, so only faces picked from now on are planned.
    ''' </summary>
    Public Sub Initialize(ByRef ctl As CtlSTEPNCExplore)
        oCtl = ctl
        oStp = ctl.Data

        lstFace.Initialize(ctl)
        lstFace.LoadNone()

        ctl.ViewCtl.ClearSelection()

        ' FormClosing puts the caller's view mode back and removes both handlers.
        saved_viewmode = oCtl.ViewMode
        oCtl.ViewMode = CtlSTEPNCExplore.VIEW_PICK_FACE
        ' Called by hand because the handler below is added only after the mode is set, so it
        ' would not see this change and the toolbar buttons would otherwise start unchecked.
        ViewModeChanged(Me)
        AddHandler oCtl.ViewCtl.PickFace, AddressOf Me.ViewPickFace
        AddHandler oCtl.ViewModeChanged, AddressOf Me.ViewModeChanged
    End Sub

    Private Sub DlgFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing must go on even if restoring the mode or removing a handler fails.
        On Error Resume Next
        oCtl.ViewMode = saved_viewmode
        RemoveHandler oCtl.ViewCtl.PickFace, AddressOf Me.ViewPickFace
        RemoveHandler oCtl.ViewModeChanged, AddressOf Me.ViewModeChanged
    End Sub

    ''' <summary>
    ''' Each face click in the view appends its entity id to lstFace, then focus returns to the
    ''' dialog so its buttons and boxes take keys again.
    ''' </summary>
    Private Sub ViewPickFace(ByVal sender As Object, ByVal e As AxSTEPNCLib._IGeomViewEvents_PickFaceEvent)
        lstFace.AddFace(e.eid)
        Me.Focus()
    End Sub

    ''' <summary>
    ''' Reads a point count from a box. It returns False with a message and the box focused when the
    ''' text is not an integer or is below 1, so "0" or "-2" stop the plan and "3" gives num = 3.
    ''' </summary>
    Private Function GetPoints(ByVal tb As TextBox, ByVal name As String, ByRef num As Integer) As Boolean
        If Not Utilities.IsStringToIntegerValid(tb.Text.Trim(), num) OrElse num < 1 Then
            MsgBox("Please specify a whole number of at least 1 for " & name, MsgBoxStyle.Exclamation)
            tb.Focus()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Any value that reads as a number passes, including zero and negative distances; only
    ''' unreadable text stops the plan.
    ''' </summary>
    Private Function GetDistance(ByVal tb As TextBox, ByVal name As String, ByRef dbl As Double) As Boolean
        If Not Utilities.IsStringToDoubleValid(tb.Text.Trim(), dbl) Then
            MsgBox("Please specify a numeric value for " & name, MsgBoxStyle.Exclamation)
            tb.Focus()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Nothing is planned without at least one face. The four boxes are then checked in order U, V,
    ''' start, clearance, and the first bad one stops the click with the dialog left open.
    ''' </summary>
    Private Sub OK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        If lstFace.Count = 0 Then
            MsgBox("Please pick a face to probe", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim nU, nV As Integer
        Dim dStart, dClear As Double
        If Not GetPoints(txtU, "the points in U", nU) Then Exit Sub
        If Not GetPoints(txtV, "the points in V", nV) Then Exit Sub
        If Not GetDistance(txtStart, "the start distance", dStart) Then Exit Sub
        If Not GetDistance(txtClear, "the clearance", dClear) Then Exit Sub

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.Refresh()

        ' These settings apply to the Plan calls that follow them.
        oStp.oTol.PlanSetStartClear(dStart, dClear)
        If optNormal.Checked Then
            oStp.oTol.PlanUsingNormal()
        Else
            oStp.oTol.PlanUsingZAxis()
        End If

        ' Every new probing workplan goes under the main workplan. nIndex is read again for each
        ' face, so each one is appended after the last: with 4 children, the first face goes at
        ' index 4 and the next, if planned, at 5.
        Dim nWP As Integer = oStp.oFind.GetMainWorkplan()
        Dim nFirst As Integer = 0
        Dim i As Integer
        For i = 0 To lstFace.Count - 1
            Dim nFace As Integer = lstFace.Item(i)
            Dim strName As String = "Probe Face #" & nFace
            Dim nNew As Integer = 0
            Try
                Dim nIndex As Integer = oStp.oFind.GetNestedExecutableCount(nWP)
                ' The face's measured geometry type, lower-cased, picks the planner by substring:
                ' "plane" uses plane probing, "cylind" cylinder probing, and any other type, an
                ' empty one included, B-spline probing.
                Dim sType As String = LCase(oStp.oTol.GetFaceMeasureGeometryType(nFace))
                If sType.Contains("plane") Then
                    nNew = oStp.oTol.PlanPlaneProbing(nWP, nIndex, strName, nFace, nU, nV)
                ElseIf sType.Contains("cylind") Then
                    nNew = oStp.oTol.PlanCylinderProbing(nWP, nIndex, strName, nFace, nU, nV)
                Else
                    nNew = oStp.oTol.PlanBSplineProbing(nWP, nIndex, strName, nFace, nU, nV)
                End If
            Catch ex As Exception
                ' A planner that throws counts as a failed face, like one that returns 0, so the
                ' loop warns and goes on to the remaining faces.
                nNew = 0
            End Try
            If nNew = 0 Then
                MsgBox("Could not plan probing for face #" & nFace, MsgBoxStyle.Exclamation)
            ElseIf nFirst = 0 Then
                ' Only the first workplan made is kept, so the view can show it once all faces are
                ' done.
                nFirst = nNew
            End If
        Next i

        oCtl.ViewCtl.ClearSelection()
        ' The tree reloads and jumps to the new work only when at least one face succeeded; the
        ' dialog still closes with OK when every face failed.
        If nFirst <> 0 Then
            oStp.NotifyCompleteReload(Me, True, True)
            oCtl.ShowExec(nFirst)
        End If

        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub lstFace_EnablePickClick(ByVal sender As Object) Handles lstFace.EnablePickClick
        ' The face list's pick button returns the view to face picking after the user switched to
        ' orbit or pan in between.
        oCtl.ViewMode = CtlSTEPNCExplore.VIEW_PICK_FACE
    End Sub

    Private Sub ViewModeChanged(ByVal sender As Object)
        ' Keeps the three toolbar buttons in step with the shared view mode, which Main and other
        ' dialogs can also change; any other mode leaves all three unchecked.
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
End Class
