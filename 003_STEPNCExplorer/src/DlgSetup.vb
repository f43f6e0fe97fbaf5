' Dialog that adds, modifies or deletes the setup placement of one workplan. Initialize must run
' first: it checks that the id is a workplan, saves the current view mode and switches to face
' picking, attaches the pick and view-mode handlers, and fills the text boxes from any existing
' setup. The user then picks faces in the view or types the stock location, axis and reference
' direction. OK sends one of these to the library and asks the control to refresh the workplan's
' placement in its tree. Closing puts the saved view mode back and detaches both handlers.
Imports STEPNCLib

Friend Class DlgSetup

    Dim oStp As StpData
    Dim oCtl As CtlSTEPNCExplore
    ''' <summary>
    ''' Workplan id. It stays 0 when Initialize returns early, and then OK and Delete only set
    ''' DialogResult.
    ''' </summary>
    Dim nID As Integer
    ''' <summary>
    ''' Chooses between modifying and creating on save, and whether Delete calls the library at all.
    ''' </summary>
    Dim bHasSetup As Boolean
    Dim saved_viewmode As Integer

    Public Sub Initialize(ByRef ctl As CtlSTEPNCExplore, ByVal wp As Integer)
        oStp = ctl.Data
        oCtl = ctl

        ' Both early exits happen before any handler is attached and before nID is set.
        If wp = 0 Then Exit Sub
        If oStp.oFind.IsWorkplan(wp) = 0 Then Exit Sub

        ' Kept so that DlgFormClosing can put the caller's view mode back.
        Me.saved_viewmode = oCtl.ViewMode
        oCtl.ViewMode = CtlSTEPNCExplore.VIEW_PICK_FACE
        ' Called directly because the handler is not attached yet, so the toolbar checks match the
        ' new mode.
        Me.ViewModeChanged(Me)

        AddHandler oCtl.ViewCtl.PickFace, AddressOf Me.ViewPickFace
        AddHandler oCtl.ViewModeChanged, AddressOf Me.ViewModeChanged
        Me.lstFace.Initialize(ctl)
        Me.lstFace.Label = "Pick Z, Y, then X face"
        Me.lstFace.EnableAddNearby = False
        ' Raises CheckedChanged, which runs SetOptionEnable and enables the face list instead of
        ' the coordinate table.
        Me.optFaces.Checked = True

        nID = wp
        bHasSetup = (oStp.oFind.IsWorkplanWithSetup(nID) <> 0)

        Dim stk_x, stk_y, stk_z As Double
        Dim ref_x, ref_y, ref_z As Double
        Dim dir_x, dir_y, dir_z As Double
        ' Defaults are the origin, a reference along X (1,0,0) and an axis along Z (0,0,1). These
        ' show when the workplan has no setup.
        stk_x = 0 : stk_y = 0 : stk_z = 0
        ref_x = 1 : ref_y = 0 : ref_z = 0
        dir_x = 0 : dir_y = 0 : dir_z = 1

        If bHasSetup Then
            ' The argument order is stock, then axis (dir), then reference. It differs from the
            ' declaration order above, so keep it when editing.
            oStp.oApt.WorkplanSetupGet(nID, stk_x, stk_y, stk_z, _
                                       dir_x, dir_y, dir_z, _
                                       ref_x, ref_y, ref_z)
            cmdOK.Text = "Modify"
        Else
            cmdOK.Text = "Add"
        End If
        Me.cmdDelete.Visible = Me.bHasSetup

        txtStockLocationX.Text = stk_x
        txtStockLocationY.Text = stk_y
        txtStockLocationZ.Text = stk_z

        txtAxisX.Text = dir_x
        txtAxisY.Text = dir_y
        txtAxisZ.Text = dir_z

        txtRefX.Text = ref_x
        txtRefY.Text = ref_y
        txtRefZ.Text = ref_z
    End Sub

    ' Cleanup if dialog is closed or canceled.
    Private Sub DlgFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Lets cleanup continue if a step fails, for example when oCtl is Nothing because
        ' Initialize was never called.
        On Error Resume Next
        oCtl.ViewMode = saved_viewmode
        RemoveHandler oCtl.ViewCtl.PickFace, AddressOf Me.ViewPickFace
        RemoveHandler oCtl.ViewModeChanged, AddressOf Me.ViewModeChanged
    End Sub

    Private Sub ViewPickFace(ByVal sender As System.Object, ByVal e As AxSTEPNCLib._IGeomViewEvents_PickFaceEvent)
        If Me.lstFace.AddFace(e.eid) = False Then
            My.Forms.Main.DoStatus("Problems adding Face #" & e.eid)
        End If
        ' Picking in the view takes focus from the dialog.
        Me.Focus()          ' grab back focus 
    End Sub
    Private Sub lstFace_EnablePickClick(ByVal sender As System.Object) Handles lstFace.EnablePickClick
        oCtl.ViewMode = CtlSTEPNCExplore.VIEW_PICK_FACE
    End Sub
    Private Sub ViewModeChanged(ByVal sender As Object)
        Dim vm As Integer
        vm = oCtl.ViewMode
        ' control view mode toolbar/menu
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
    Private Sub optCoords_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optCoords.CheckedChanged, optFaces.CheckedChanged
        SetOptionEnable()
    End Sub
    Private Sub SetOptionEnable()
        Dim exact_coords As Boolean
        exact_coords = Me.optCoords.Checked
        ' Each Enabled property is assigned only when it differs. The coordinate table and the
        ' face-picking controls are always opposite.
        If Not Me.tblCoords.Enabled = exact_coords Then
            Me.tblCoords.Enabled = exact_coords
        End If
        If Not Me.lstFace.Enabled = Not exact_coords Then
            Me.lstFace.Enabled = Not exact_coords
        End If
        If Not Me.strip_viewmode.Enabled = Not exact_coords Then
            Me.strip_viewmode.Enabled = Not exact_coords
        End If
    End Sub

    Private Function GetValue(ByVal tb As TextBox) As Double
        Dim dbl As Double
        Dim tips_msg As String
        If Not Double.TryParse(tb.Text, dbl) Then
            tips_msg = "numeric value"
            ' The tooltip text replaces the fallback, so the message names the field the user must
            ' correct.
            tips_msg = tips.GetToolTip(tb)
            MsgBox("Please specify a numeric value for " & tips_msg, MsgBoxStyle.Exclamation)
            tb.Focus()
            ' Aborts the rest of SavePlacement's reads. The catch there returns False, and focus
            ' stays on the bad box.
            Throw New System.Exception("bad value")
        End If
        Return dbl
    End Function

    Private Function SavePlacement() As Boolean
        If Me.optFaces.Checked Then
            ' Two faces are accepted for the cylinder case named in the message.
            If Me.lstFace.Count < 2 Then
                MsgBox("Please pick three intersecting faces (or two with a cylinder)", MsgBoxStyle.Exclamation)
                Return False
            End If
            ' Faces are passed in pick order, which the list label asks to be Z, Y, then X.
            oStp.oTol.WorkplanSetupPlacementUsingFaces(nID, lstFace.Item(0), lstFace.Item(1), lstFace.Item(2))
        Else
            Dim stk_x, stk_y, stk_z As Double
            Dim ref_x, ref_y, ref_z As Double
            Dim dir_x, dir_y, dir_z As Double

            Try
                stk_x = GetValue(txtStockLocationX)
                stk_y = GetValue(txtStockLocationY)
                stk_z = GetValue(txtStockLocationZ)

                dir_x = GetValue(txtAxisX)
                dir_y = GetValue(txtAxisY)
                dir_z = GetValue(txtAxisZ)

                ref_x = GetValue(txtRefX)
                ref_y = GetValue(txtRefY)
                ref_z = GetValue(txtRefZ)
            Catch ex As System.Exception
                Return False
            End Try

            ' An existing setup is overwritten with Put. Otherwise WorkplanSetup creates one.
            If bHasSetup Then
                oStp.oApt.WorkplanSetupPut(nID, stk_x, stk_y, stk_z, _
                                           dir_x, dir_y, dir_z, _
                                           ref_x, ref_y, ref_z)
            Else
                oStp.oApt.WorkplanSetup(nID, stk_x, stk_y, stk_z, _
                                           dir_x, dir_y, dir_z, _
                                           ref_x, ref_y, ref_z)
            End If
        End If

        ' Both the face and coordinate paths end here so the tree shows the new placement.
        oCtl.TreeExecPlacementChanged(nID)
        Return True
    End Function
    Private Function DeletePlacement() As Boolean
        If bHasSetup Then
            ' The tree is refreshed even when there was no setup to delete.
            oStp.oApt.WorkplanSetupDelete(nID)
        End If
        oCtl.TreeExecPlacementChanged(nID)
        Return True
    End Function

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        If nID = 0 Then Exit Sub
        ' Close is called only after SavePlacement succeeds. A failed save returns False after
        ' showing its message.
        If SavePlacement() Then Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Delete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        If nID = 0 Then Exit Sub
        If DeletePlacement() Then Me.Close()
    End Sub
End Class
