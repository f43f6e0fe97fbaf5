' Dialog for creating a tolerance on model faces picked in the explorer's 3D view. Initialize
' attaches the form to the explorer control: it switches the view into face-pick mode, subscribes
' to face-pick and view-mode events, and builds the tolerance-type menu from a fixed table.
' FormClosing undoes the mode change and the subscriptions. Choosing a type in PickTol reshapes
' the form, and picked faces flow through ViewPickFace into the origin or target list. OK_Click
' validates the input, creates the tolerance through oStp.oTol, attaches any extra faces, saves
' the choices to user settings and asks the data to reload tolerances.
Option Strict Off
Option Explicit On
Friend Class DlgMakeTol
	Inherits System.Windows.Forms.Form
    Private oCtl As CtlSTEPNCExplore
    Private oStp As StpData

    ''' <summary>
    ''' One entry in the tolerance table. It records which menu item it becomes, which inputs the
    ''' form shows for it, and which creation call OK_Click makes.
    ''' </summary>
    Private Class TolType
        ''' <summary>
        ''' Must equal the entry's position in oTols. Initialize indexes oTols with the saved idx,
        ''' and OK_Click selects the creation call by idx.
        ''' </summary>
        Public idx As Integer
        Public name As String
        Public icon As Integer
        ''' <summary>
        ''' Controls whether the datums text box is shown, and whether datums are saved after a
        ''' successful create.
        ''' </summary>
        Public dats As TolDatums
        ''' <summary>
        ''' When True, the upper and lower variation boxes are shown, and their values are passed as
        ''' max and min to the size and distance calls.
        ''' </summary>
        Public use_plusminus As Boolean
        ''' <summary>
        ''' PickTol handles only 1 (a single face list) and 2 (origin plus target lists). OK_Click
        ''' treats anything above 1 as needing a target face.
        ''' </summary>
        Public facecnt As Integer

        Public Sub New(ByVal idx As Integer, ByVal name As String, ByVal icon As Integer, ByVal dats As TolDatums, Optional ByVal pm As Boolean = False, Optional ByVal facecnt As Integer = 1)
            Me.idx = idx
            Me.name = name
            Me.icon = icon
            Me.dats = dats
            Me.use_plusminus = pm
            Me.facecnt = facecnt
        End Sub
    End Class
    Private Enum TolDatums
        NoDatums = 0
        AnyDatums = 1
    End Enum

    ''' <summary>
    ''' Table of every selectable tolerance type, filled once in Initialize in idx order.
    ''' </summary>
    Private oTols As System.Collections.ArrayList
    ''' <summary>
    ''' The currently chosen type. It stays Nothing until a menu pick or a restored setting sets it,
    ''' and OK_Click refuses to run while it is Nothing.
    ''' </summary>
    Private oUseTol As TolType

    ''' <summary>
    ''' View mode the control had before this dialog forced face picking, restored in FormClosing.
    ''' </summary>
    Private saved_viewmode As Integer

    ''' <summary>
    ''' Must run before the dialog is shown, because every other handler relies on oCtl, oStp and
    ''' the face lists set up here.
    ''' </summary>
    Public Sub Initialize(ByRef ctl As CtlSTEPNCExplore)
        oCtl = ctl
        oStp = ctl.Data
        saved_viewmode = oCtl.ViewMode
        oCtl.ViewMode = ViewModeEnum.stpncex_VIEWMODE_PickFace
        ' The ViewModeChanged handler is attached only on the next line, so the toolbar buttons
        ' are synced by hand here to reflect the pick mode just set.
        ViewModeChanged(Me)
        AddHandler oCtl.ViewCtl.PickFace, AddressOf ViewPickFace
        AddHandler oCtl.ViewModeChanged, AddressOf ViewModeChanged

        lstOrigin.Initialize(ctl)
        lstOrigin.LoadNone()
        lstOrigin.Label = "Pick Faces"
        lstOrigin.EnablePick = True

        ' The target list starts with picking disabled and, below, its panel collapsed. Only
        ' two-face types reveal it through PickTol.
        lstTarget.Initialize(ctl)
        lstTarget.LoadNone()
        lstTarget.Label = "Target Faces"
        lstTarget.EnablePick = False

        lstSplitter.Panel2Collapsed = True

        ' Upper, lower and datums are shared across all types, while the main value is stored per
        ' type name in PickTol.
        txtPlus.Text = UserSettings.QueryString("Make Tolerance", "Upper", "0.001")
        txtMinus.Text = UserSettings.QueryString("Make Tolerance", "Lower", "-0.001")
        txtDatums.Text = UserSettings.QueryString("Make Tolerance", "Datums", "")

        oTols = New ArrayList
        ' Entries 0 to 11 pass datums where dats is AnyDatums. Entries 12 to 19 take plus/minus
        ' variation. Entries 20 to 22 need origin and target faces.
        oTols.Add(New TolType(idx:=0, name:="Angularity Tolerance", icon:=27, dats:=TolDatums.AnyDatums))
        oTols.Add(New TolType(idx:=1, name:="Concentricity Tolerance", icon:=28, dats:=TolDatums.AnyDatums))
        oTols.Add(New TolType(idx:=2, name:="Cylindricity Tolerance", icon:=29, dats:=TolDatums.NoDatums))
        oTols.Add(New TolType(idx:=3, name:="Flatness Tolerance", icon:=30, dats:=TolDatums.NoDatums))
        oTols.Add(New TolType(idx:=4, name:="Line Profile Tolerance", icon:=31, dats:=TolDatums.AnyDatums))
        oTols.Add(New TolType(idx:=5, name:="Parallelism Tolerance", icon:=32, dats:=TolDatums.AnyDatums))
        oTols.Add(New TolType(idx:=6, name:="Perpendicularity Tolerance", icon:=33, dats:=TolDatums.AnyDatums))
        oTols.Add(New TolType(idx:=7, name:="Position Tolerance", icon:=34, dats:=TolDatums.AnyDatums))
        oTols.Add(New TolType(idx:=8, name:="Roundness Tolerance", icon:=35, dats:=TolDatums.NoDatums))
        oTols.Add(New TolType(idx:=9, name:="Straightness Tolerance", icon:=36, dats:=TolDatums.NoDatums))
        oTols.Add(New TolType(idx:=10, name:="Surface Profile Tolerance", icon:=37, dats:=TolDatums.NoDatums))
        oTols.Add(New TolType(idx:=11, name:="Symmetry Tolerance", icon:=38, dats:=TolDatums.AnyDatums))
        oTols.Add(New TolType(idx:=12, name:="Diameter Size", icon:=40, dats:=TolDatums.NoDatums, pm:=True))
        oTols.Add(New TolType(idx:=13, name:="Radial Size", icon:=50, dats:=TolDatums.NoDatums, pm:=True))
        oTols.Add(New TolType(idx:=14, name:="Angular Size", icon:=47, dats:=TolDatums.NoDatums, pm:=True))
        oTols.Add(New TolType(idx:=15, name:="Height Size", icon:=49, dats:=TolDatums.NoDatums, pm:=True))
        oTols.Add(New TolType(idx:=16, name:="Length Size", icon:=48, dats:=TolDatums.NoDatums, pm:=True))
        oTols.Add(New TolType(idx:=17, name:="Width Size", icon:=48, dats:=TolDatums.NoDatums, pm:=True))
        oTols.Add(New TolType(idx:=18, name:="Thickness Size", icon:=49, dats:=TolDatums.NoDatums, pm:=True))
        oTols.Add(New TolType(idx:=19, name:="Curved Size", icon:=49, dats:=TolDatums.NoDatums, pm:=True))
        oTols.Add(New TolType(idx:=20, name:="Linear Distance", icon:=41, dats:=TolDatums.NoDatums, pm:=True, facecnt:=2))
        oTols.Add(New TolType(idx:=21, name:="Linear Distance (directed)", icon:=41, dats:=TolDatums.NoDatums, pm:=True, facecnt:=2))
        oTols.Add(New TolType(idx:=22, name:="Curved Distance", icon:=41, dats:=TolDatums.NoDatums, pm:=True, facecnt:=2))

        Dim t As TolType
        Dim itm As ToolStripItem
        For Each t In oTols
            ' Every item routes its click to PickTol, which reads the TolType back from Tag.
            itm = mnu_tols.Items.Add(t.name, Icons.GetList().Images(t.icon), AddressOf PickTol)
            itm.Tag = t
            ' The item's Name is set to the type name so that the restore step below can find the
            ' item by name through Items.Item.
            itm.Name = t.name
            itm.ImageTransparentColor = Color.Empty
            ' Separators split the menu after idx 11 and idx 19, giving three groups: datum-style
            ' tolerances, sizes, and distances.
            If t.idx = 11 Or t.idx = 19 Then
                mnu_tols.Items.Add(New ToolStripSeparator)
            End If
        Next t

        ' With no saved type the default 99 is out of range for the 23 entries. The indexer then
        ' raises, the assignment is skipped under Resume Next, and oUseTol stays Nothing, so no
        ' type is preselected.
        On Error Resume Next
        oUseTol = oTols(UserSettings.QueryDword("Make Tolerance", "Type", 99))
        If oUseTol IsNot Nothing Then
            ' Replays a menu click on the restored type so that the form layout and value match
            ' what PickTol would produce.
            PickTol(mnu_tols.Items.Item(oUseTol.name), New EventArgs)
        End If
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Restores the earlier view mode and detaches both handlers, so that later picks and mode
    ''' changes in the control no longer reach this closed dialog.
    ''' </summary>
    Private Sub DlgMakeTol_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        oCtl.ViewMode = saved_viewmode
        RemoveHandler oCtl.ViewCtl.PickFace, AddressOf ViewPickFace
        RemoveHandler oCtl.ViewModeChanged, AddressOf ViewModeChanged
    End Sub

    Private Sub cmd_tolerance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_tolerance.Click
        mnu_tols.Show(Me, cmd_tolerance.Location)
    End Sub
    ''' <summary>
    ''' Shared click handler for the tolerance menu items. It copies the item's text and icon onto
    ''' the button and adapts the form to the chosen type.
    ''' </summary>
    Private Sub PickTol(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim itm As ToolStripItem = sender
        Dim t As TolType = itm.Tag
        If t Is Nothing Then Exit Sub
        cmd_tolerance.Text = itm.Text
        cmd_tolerance.Image = itm.Image
        oUseTol = t

        Dim defval As String
        ' Types 0, 1 and 2 default to a value of 1 and all others to 0.001, but a previously saved
        ' value for that type name wins.
        Select Case oUseTol.idx
            Case 0, 1, 2
                defval = "1"
            Case Else
                defval = "0.001"
        End Select
        txtValue.Text = UserSettings.QueryString("Make Tolerance", t.name & " Value", defval)

        lblPlus.Visible = t.use_plusminus
        lblMinus.Visible = t.use_plusminus
        txtPlus.Visible = t.use_plusminus
        txtMinus.Visible = t.use_plusminus

        ' Switching types resets picking to the origin list. For two-face types it also shows the
        ' target panel, which ViewPickFace later uses to move picking to the target list.
        If t.facecnt = 1 Then
            lstOrigin.Label = "Pick Faces"
            lstOrigin.EnablePick = True
            lstTarget.EnablePick = False
            lstSplitter.Panel2Collapsed = True
        ElseIf t.facecnt = 2 Then
            lstOrigin.Label = "Origin Faces"
            lstOrigin.EnablePick = True
            lstTarget.EnablePick = False
            lstSplitter.Panel2Collapsed = False
        End If

        lblDatums.Visible = (t.dats <> TolDatums.NoDatums)
        txtDatums.Visible = (t.dats <> TolDatums.NoDatums)

    End Sub

    ''' <summary>
    ''' A picked face goes to whichever list currently has picking enabled. It is also removed from
    ''' the other list, so no face is both origin and target.
    ''' </summary>
    Private Sub ViewPickFace(ByVal sender As Object, ByVal e As AxSTEPNCLib._IGeomViewEvents_PickFaceEvent)
        If lstOrigin.EnablePick Then
            lstOrigin.AddFace(e.eid)
            lstTarget.DeleteFace(e.eid)
            If lstSplitter.Panel2Collapsed = False Then
                ' In two-face mode, once the first origin face is picked and no target exists yet,
                ' picking moves automatically to the target list. Further origin faces need the
                ' origin list's pick button.
                If lstOrigin.Count = 1 AndAlso lstTarget.Count = 0 Then
                    lstOrigin.EnablePick = False
                    lstTarget.EnablePick = True
                End If
            End If
        ElseIf lstTarget.EnablePick Then
            lstTarget.AddFace(e.eid)
            lstOrigin.DeleteFace(e.eid)
        End If
        ' Returns keyboard focus to the dialog after the click in the view.
        Me.Focus()
    End Sub


    Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub OK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click

        ' Checks run in a fixed order: type, origin face, target face, numeric value, then
        ' variations. A failing check also re-enables picking on the list that still needs a face.
        If oUseTol Is Nothing Then
            MsgBox("Please select a tolerance type", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If lstOrigin.Count = 0 Then
            MsgBox("Please pick a face for the tolerance", MsgBoxStyle.Exclamation)
            lstOrigin.EnablePick = True
            lstTarget.EnablePick = False
            Exit Sub
        End If
        If oUseTol.facecnt > 1 Then
            If lstTarget.Count = 0 Then
                MsgBox("Please pick a target face for the tolerance", MsgBoxStyle.Exclamation)
                lstOrigin.EnablePick = False
                lstTarget.EnablePick = True
                Exit Sub
            End If
        End If

        Dim v As Double = 0
        Dim max As Double = 0
        Dim min As Double = 0
        ' Only the first face of each list goes into the creation call. The remaining faces are
        ' attached by the loops after the tolerance exists.
        Dim orig As Integer = lstOrigin.Item(0)
        Dim targ As Integer = lstTarget.Item(0)
        ' The datum text is trimmed and upper-cased, so " a b " becomes "A B". That normalized
        ' form is what is passed and saved.
        Dim dat As String = txtDatums.Text.Trim.ToUpperInvariant
        Dim tid As Integer = 0

        If txtValue.Text.Trim = "" OrElse Not Double.TryParse(txtValue.Text, v) Then
            MsgBox("Please specify a numeric value for the tolerance", MsgBoxStyle.OkOnly)
            txtValue.Focus()
            Exit Sub
        End If

        ' A blank upper or lower box leaves max or min at 0 rather than failing. Only non-numeric
        ' text is rejected.
        If oUseTol.use_plusminus Then
            If txtPlus.Text.Trim <> "" Then
                If Not Double.TryParse(txtPlus.Text, max) Then
                    MsgBox("Please specify a numeric value for the upper variation", MsgBoxStyle.OkOnly)
                    txtPlus.Focus()
                    Exit Sub
                End If
            End If
            If txtMinus.Text.Trim <> "" Then
                If Not Double.TryParse(txtMinus.Text, min) Then
                    MsgBox("Please specify a numeric value for the lower variation", MsgBoxStyle.OkOnly)
                    txtMinus.Focus()
                    Exit Sub
                End If
            End If
        End If
        ' Refresh paints the wait cursor before the possibly slow creation call.
        Me.Cursor = Cursors.WaitCursor
        Me.Refresh()

        Dim i, n, j As Integer
        ' The creation call returns the new tolerance's id in tid, and a result of 0 is treated as
        ' failure below.
        Select Case oUseTol.idx
            Case 0
                tid = oStp.oTol.AddToleranceAngularity(orig, v, dat)
            Case 1
                tid = oStp.oTol.AddToleranceConcentricity(orig, v, dat)
            Case 2
                tid = oStp.oTol.AddToleranceCylindricity(orig, v)
            Case 3
                tid = oStp.oTol.AddToleranceFlatness(orig, v)
            Case 4
                tid = oStp.oTol.AddToleranceLineProfile(orig, v, dat)
            Case 5
                tid = oStp.oTol.AddToleranceParallelism(orig, v, dat)
            Case 6
                tid = oStp.oTol.AddTolerancePerpendicularity(orig, v, dat)
            Case 7
                tid = oStp.oTol.AddTolerancePosition(orig, v, dat)
            Case 8
                tid = oStp.oTol.AddToleranceRoundness(orig, v)
            Case 9
                tid = oStp.oTol.AddToleranceStraightness(orig, v)
            Case 10
                tid = oStp.oTol.AddToleranceSurfaceProfile(orig, v, dat)
            Case 11
                tid = oStp.oTol.AddToleranceSymmetry(orig, v, dat)
            Case 12
                tid = oStp.oTol.AddToleranceSizeDiameter(orig, v, max, min)
            Case 13
                tid = oStp.oTol.AddToleranceSizeRadial(orig, v, max, min)
            Case 14
                tid = oStp.oTol.AddToleranceSizeAngular(orig, v, max, min)
            Case 15
                tid = oStp.oTol.AddToleranceSizeHeight(orig, v, max, min)
            Case 16
                tid = oStp.oTol.AddToleranceSizeLength(orig, v, max, min)
            Case 17
                tid = oStp.oTol.AddToleranceSizeWidth(orig, v, max, min)
            Case 18
                tid = oStp.oTol.AddToleranceSizeThickness(orig, v, max, min)
            Case 19
                tid = oStp.oTol.AddToleranceSizeCurved(orig, v, max, min)
            Case 20
                tid = oStp.oTol.AddToleranceDistanceLinear(orig, targ, v, max, min)
            Case 21
                tid = oStp.oTol.AddToleranceDistanceLinear(orig, targ, v, max, min)
            Case 22
                tid = oStp.oTol.AddToleranceDistanceCurved(orig, targ, v, max, min)
        End Select
        If tid = 0 Then
            MsgBox("Problems creating tolerance", MsgBoxStyle.Exclamation)
            Me.Cursor = Cursors.Default
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
            Exit Sub
        End If

        ' For single-face types, faces from index 1 onward are added to the callout. With three
        ' picked faces, face 0 was used at creation and faces 1 and 2 are added here.
        If oUseTol.facecnt = 1 Then
            If lstOrigin.Count > 1 Then
                For i = 1 To lstOrigin.Count - 1
                    oStp.oTol.AddFaceToCalloutAdd(tid, lstOrigin.Item(i))
                    ' A nonzero Err.Number after an add stops adding the remaining faces of this
                    ' list and reports the face that failed.
                    If Err.Number Then
                        MsgBox("Could not add face #" & lstOrigin.Item(i) & _
                                " to the new tolerance", MsgBoxStyle.Exclamation)
                        Exit For
                    End If
                Next i
            End If
        End If

        ' Two-face types add extra origin faces here and extra target faces in the next block,
        ' each starting at index 1 for the same reason.
        If oUseTol.facecnt > 1 Then
            If lstOrigin.Count > 1 Then
                For i = 1 To lstOrigin.Count - 1
                    oStp.oTol.AddFaceToCalloutAddOrigin(tid, lstOrigin.Item(i))
                    If Err.Number Then
                        MsgBox("Could not add origin face #" & lstOrigin.Item(i) & _
                            " to the new tolerance", MsgBoxStyle.Exclamation)
                        Exit For
                    End If
                Next
            End If
        End If

        If oUseTol.facecnt > 1 Then
            If lstTarget.Count > 1 Then
                For i = 1 To lstTarget.Count - 1
                    oStp.oTol.AddFaceToCalloutAddTarget(tid, lstTarget.Item(i))
                    If Err.Number Then
                        MsgBox("Could not add target face #" & lstTarget.Item(i) & _
                            " to the new tolerance", MsgBoxStyle.Exclamation)
                        Exit For
                    End If
                Next
            End If
        End If

        ' Settings are written only after a successful create, so the next session restores the
        ' last type, its value, and where relevant the datums and variations.
        UserSettings.SaveDword("Make Tolerance", "Type", oUseTol.idx)
        UserSettings.SaveString("Make Tolerance", oUseTol.name & " Value", txtValue.Text)
        If oUseTol.dats <> TolDatums.NoDatums Then
            UserSettings.SaveString("Make Tolerance", "Datums", dat)
        End If
        If oUseTol.use_plusminus Then
            UserSettings.SaveString("Make Tolerance", "Upper", txtPlus.Text)
            UserSettings.SaveString("Make Tolerance", "Lower", txtMinus.Text)
        End If

        ' Tells the data object that tolerances changed so that other views can reload them.
        oStp.NotifyToleranceReload(Me, True)
        Me.Cursor = Cursors.Default
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    ''' <summary>
    ''' Picking again from the origin list disables target picking and forces the view back into
    ''' face-pick mode, since the user may have switched to rotate or pan.
    ''' </summary>
    Private Sub lstOrigin_EnablePickClick(ByVal sender As Object) Handles lstOrigin.EnablePickClick
        lstOrigin.EnablePick = True
        lstTarget.EnablePick = False
        oCtl.ViewMode = ViewModeEnum.stpncex_VIEWMODE_PickFace
    End Sub

    ''' <summary>
    ''' Mirror of the origin handler: only the target list accepts picks afterwards.
    ''' </summary>
    Private Sub lstTarget_EnablePickClick(ByVal sender As Object) Handles lstTarget.EnablePickClick
        lstOrigin.EnablePick = False
        lstTarget.EnablePick = True
        oCtl.ViewMode = ViewModeEnum.stpncex_VIEWMODE_PickFace
    End Sub

#Region "View mode handling"
    ''' <summary>
    ''' Keeps the three toolbar buttons in step with the control's mode. Each is checked only for
    ''' its own mode, so all three are unchecked for any other mode.
    ''' </summary>
    Private Sub ViewModeChanged(ByVal sender As Object)
        Dim vm As Integer = oCtl.ViewMode
        tb_rotate.Checked = (vm = ViewModeEnum.stpncex_VIEWMODE_Rotate)
        tb_pan.Checked = (vm = ViewModeEnum.stpncex_VIEWMODE_Pan)
        tb_pickface.Checked = (vm = ViewModeEnum.stpncex_VIEWMODE_PickFace)
    End Sub

    Private Sub Orbit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_rotate.Click
        oCtl.ViewMode = ViewModeEnum.stpncex_VIEWMODE_Rotate
    End Sub

    Private Sub Pan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_pan.Click
        oCtl.ViewMode = ViewModeEnum.stpncex_VIEWMODE_Pan
    End Sub

    Private Sub PickFace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_pickface.Click
        oCtl.ViewMode = ViewModeEnum.stpncex_VIEWMODE_PickFace
    End Sub
#End Region

End Class
