' Shows a dialog that describes one machining feature from the explorer's data model as a
' two-column grid of labelled values, with an icon and a title. Initialize must run first, because
' it stores the explorer control and its data object, and every later lookup goes through that
' data object. ManageFeature then clears and refills the grid: first the name and the axis
' placement, then rows specific to the feature type, found by trying the lookup calls in a fixed
' order. AddGroup inserts the bold header rows that split the grid into sections. Closing with OK
' switches the explorer back to rotate mode.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class DlgFeatureInfo
	Inherits System.Windows.Forms.Form
	' Reference the CtlSTEPNCExplore
	Dim oCtl As CtlSTEPNCExplore
    ''' <summary>
    ''' Data object taken from the control in Initialize; every feature and face lookup in this
    ''' dialog goes through it, so it must be set before ManageFeature or FaceDescription runs.
    ''' </summary>
    Dim oStp As StpData

    ' The ID of the feature displayed
    Dim nFeatureID As Integer

    ''' <summary>
    ''' Has to be called before ManageFeature, since both fields stay Nothing until then and the
    ''' lookups would fail on them.
    ''' </summary>
    Public Sub Initialize(ByRef ctl As CtlSTEPNCExplore)
        oCtl = ctl
        oStp = ctl.Data
    End Sub

    Private Sub DlgFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        On Error Resume Next
    End Sub

    ' Return a string decribing the face.
    Private Function FaceDescription(ByVal nID As Integer) As String
        Dim sGeomType As String

        ' Get the face geometry type.
        sGeomType = oStp.oTol.GetFaceMeasureGeometryType(nID)
        If (sGeomType = "axis2_placement_3d") Then
            FaceDescription = "Axis Placement #" & nID
        Else
            FaceDescription = "Face #" & nID & " (" & sGeomType & ")"
        End If
    End Function

    ''' <summary>
    ''' Rows.Add with one value fills only the first column and returns the new row's index. That
    ''' index is used to style the row with the form's background and a bold font, so section
    ''' headers stand out from the value rows under them.
    ''' </summary>
    Private Sub AddGroup(ByVal sName As String)
        ' Add a header row
        Dim n As Integer
        Dim g As DataGridViewRow
        n = grid_pos.Rows.Add(sName)
        g = CType(grid_pos.Rows(n), DataGridViewRow)
        g.DefaultCellStyle.BackColor = Me.BackColor
        g.DefaultCellStyle.Font = New Font(grid_pos.Font, FontStyle.Bold)
    End Sub

    ''' <summary>
    ''' Rebuilds the whole dialog for one feature. A zero ID returns at once and leaves the grid,
    ''' label and image as they were. Any other ID clears the grid, so repeated calls replace the
    ''' content and do not append to it.
    ''' </summary>
    Public Sub ManageFeature(ByVal nId As Integer)

        If nId = 0 Then Exit Sub
        nFeatureID = nId

        ' Get the type of feature.
        Dim slStr As String
        ' The type string picks the icon, goes into the title and selects the Select Case branch
        ' below, so all three stay consistent.
        slStr = oStp.oFind.GetFeatureType(nId)
        Dim bshowdetails As Boolean
        bshowdetails = False

        Dim area, number, major, minor, A1, A2, R1, R2, volume_diameter, taper_angle, corner_radius, sweep_angle, depth, length, width As Double
        Dim helix_angle As Double
        Dim grow_orientation As Integer
        Dim corner_x, corner_y, corner_z As Double
        Dim orig_x, orig_y, orig_z As Double
        Dim end_po_x, end_po_y, end_po_z As Double
        Dim str_grow As String
        Dim intnum, nFace, Face1, nProfId, nEndId1, nEndId2 As Integer
        Dim nSolId As Integer
        Dim entypee1 As String

        ' Create the callout image.
        pixCallout.Image = Icons.GetImageForFeatureType(slStr)
        ' For an ID of 42 whose type is "SLOT", the label reads "#42 (SLOT)".
        lblName.Text = "#" & nId & " (" & slStr & ")"

        ' Clear the list of positional information
        grid_pos.Rows.Clear()

        ' Add the name
        grid_pos.Rows.Add("Name", oStp.oFind.GetFeatureName(nId))

        ' Add the placement of the feature
        '=======================================================================
        AddGroup("Feature Placement")
        Dim F1 As Double
        ' One set of corner_x/y/z variables is reused for the origin, the Z direction and the X
        ' direction. Each row is added right after its lookup, so it shows the values present at
        ' that moment, before the next call.
        oStp.oFind.GetFeatureAxisOrigin(nId, corner_x, corner_y, corner_z)
        grid_pos.Rows.Add("Origin", corner_x & ", " & corner_y & ", " & corner_z)
        oStp.oFind.GetFeatureAxisDirection(nId, corner_x, corner_y, corner_z)
        grid_pos.Rows.Add("Z Direction", corner_x & ", " & corner_y & ", " & corner_z)
        oStp.oFind.GetFeatureAxisRefDirection(nId, corner_x, corner_y, corner_z)
        grid_pos.Rows.Add("X Direction", corner_x & ", " & corner_y & ", " & corner_z)
        '=======================================================================
        Select Case slStr

            Case "CHAMFER"

            Case "EDGE_ROUND"


            ' The profile lookups are tried as rectangular, then circular, then general, and the
            ' first one that returns True decides the rows. If none matches, only the depth from
            ' the generic depth lookup is shown.
            Case "CLOSED_POCKET", "RECTANGULAR_CLOSED_POCKET"
                ' Get information about the feature for the property page.
                If oStp.oFind.GetFeaturePocketClosedRectangular(nId, nProfId, depth, length, width, corner_radius, corner_x, corner_y, corner_z) Then
                    AddGroup("Rectangular Profile")
                    grid_pos.Rows.Add("Depth", depth)
                    grid_pos.Rows.Add("Length", length)
                    grid_pos.Rows.Add("Width", width)
                    grid_pos.Rows.Add("Corner Radius", corner_radius)
                ElseIf oStp.oFind.GetFeaturePocketClosedCircular(nId, nProfId, depth, width, corner_x, corner_y, corner_z) Then
                    AddGroup("Circular Profile")
                    grid_pos.Rows.Add("Depth", depth)
                    grid_pos.Rows.Add("Diameter", width)
                ElseIf oStp.oFind.GetFeaturePocketClosedGeneral(nId, nProfId, depth, corner_x, corner_y, corner_z) Then
                    AddGroup("General Profile")
                    grid_pos.Rows.Add("Depth", depth)
                    grid_pos.Rows.Add("Profile", "#" & nProfId)
                Else
                    grid_pos.Rows.Add("Depth", oStp.oFind.GetFeatureDepth(nId))
                End If
                bshowdetails = True

                ' Extra bottom faces
                If (oStp.oFind.GetFeaturePocketBottomThrough(nId, nFace)) Then
                    grid_pos.Rows.Add("Bottom Condition", "Through")
                ElseIf (oStp.oFind.GetFeaturePocketBottomFlat(nId, nFace, corner_radius)) Then
                    grid_pos.Rows.Add("Bottom Condition", "Flat")
                    grid_pos.Rows.Add("Bottom Radius", corner_radius)
                ElseIf (oStp.oFind.GetFeaturePocketBottomRadiused(nId, nFace, corner_radius, corner_x, corner_y, corner_z)) Then
                    grid_pos.Rows.Add("Bottom Condition", "Radiused")
                    grid_pos.Rows.Add("Bottom Radius", corner_radius)
                    grid_pos.Rows.Add("Bottom Center", corner_x & ", " & corner_y & ", " & corner_z)
                Else
                    grid_pos.Rows.Add("Bottom Condition", oStp.oFind.GetFeaturePocketBottomType(nId))
                End If

            ' Follows the closed-pocket logic. The circular open variant also returns a sweep
            ' angle, which gets its own row.
            Case "OPEN_POCKET", "RECTANGULAR_OPEN_POCKET"
                If oStp.oFind.GetFeaturePocketOpenRectangular(nId, nProfId, depth, length, width, corner_radius, corner_x, corner_y, corner_z) Then
                    AddGroup("Rectangular Profile")
                    grid_pos.Rows.Add("Depth", depth)
                    grid_pos.Rows.Add("Length", length)
                    grid_pos.Rows.Add("Width", width)
                    grid_pos.Rows.Add("Corner Radius", corner_radius)
                ElseIf oStp.oFind.GetFeaturePocketOpenCircular(nId, nProfId, depth, width, sweep_angle, corner_x, corner_y, corner_z) Then
                    AddGroup("Circular Profile")
                    grid_pos.Rows.Add("Depth", depth)
                    grid_pos.Rows.Add("Diameter", width)
                    grid_pos.Rows.Add("Sweep Angle", sweep_angle)
                ElseIf oStp.oFind.GetFeaturePocketOpenGeneral(nId, nProfId, depth, corner_x, corner_y, corner_z) Then
                    AddGroup("General Profile")
                    grid_pos.Rows.Add("Depth", depth)
                    grid_pos.Rows.Add("Profile", "#" & nProfId)
                Else
                    grid_pos.Rows.Add("Depth", oStp.oFind.GetFeatureDepth(nId))
                End If
                bshowdetails = True

                ' Extra bottom faces
                If (oStp.oFind.GetFeaturePocketBottomThrough(nId, nFace)) Then
                    grid_pos.Rows.Add("Bottom Condition", "Through")
                ElseIf (oStp.oFind.GetFeaturePocketBottomFlat(nId, nFace, corner_radius)) Then
                    grid_pos.Rows.Add("Bottom Condition", "Flat")
                    grid_pos.Rows.Add("Bottom Radius", corner_radius)
                ElseIf (oStp.oFind.GetFeaturePocketBottomRadiused(nId, nFace, corner_radius, corner_x, corner_y, corner_z)) Then
                    grid_pos.Rows.Add("Bottom Condition", "Radiused")
                    grid_pos.Rows.Add("Bottom Radius", corner_radius)
                    grid_pos.Rows.Add("Bottom Center", corner_x & ", " & corner_y & ", " & corner_z)
                Else
                    grid_pos.Rows.Add("Bottom Condition", oStp.oFind.GetFeaturePocketBottomType(nId))
                End If


            ' Six profile shapes are tried in this order, and only the first match adds rows. Both
            ' circular variants use the "Circular Profile" header, and only the open one adds a
            ' sweep angle.
            Case "GENERAL_OUTSIDE_PROFILE"
                If (oStp.oFind.GetFeatureOutsideProfileClosedRectangular(nId, nProfId, depth, length, width, corner_x, corner_y, corner_z)) Then
                    AddGroup("Rectangular Profile")
                    grid_pos.Rows.Add("Depth", depth)
                    grid_pos.Rows.Add("Length", length)
                    grid_pos.Rows.Add("Width", width)
                ElseIf (oStp.oFind.GetFeatureOutsideProfileClosedCircular(nId, nProfId, depth, width, corner_x, corner_y, corner_z)) Then
                    AddGroup("Circular Profile")
                    grid_pos.Rows.Add("Depth", depth)
                    grid_pos.Rows.Add("Diameter", width)
                ElseIf (oStp.oFind.GetFeatureOutsideProfileOpenCircular(nId, nProfId, depth, width, sweep_angle, corner_x, corner_y, corner_z)) Then
                    AddGroup("Circular Profile")
                    grid_pos.Rows.Add("Depth", depth)
                    grid_pos.Rows.Add("Diameter", width)
                    grid_pos.Rows.Add("Sweep Angle", sweep_angle)
                ElseIf (oStp.oFind.GetFeatureOutsideProfileOpenLinear(nId, nProfId, depth, length, corner_x, corner_y, corner_z)) Then
                    AddGroup("Linear Profile")
                    grid_pos.Rows.Add("Depth", depth)
                    grid_pos.Rows.Add("Length", length)
                ElseIf (oStp.oFind.GetFeatureOutsideProfileClosedGeneral(nId, nProfId, depth, corner_x, corner_y, corner_z)) Then
                    AddGroup("Closed General Profile")
                    grid_pos.Rows.Add("Depth", depth)
                    grid_pos.Rows.Add("Profile", "#" & nProfId)
                ElseIf (oStp.oFind.GetFeatureOutsideProfileOpenGeneral(nId, nProfId, depth, corner_x, corner_y, corner_z)) Then
                    AddGroup("Open General Profile")
                    grid_pos.Rows.Add("Depth", depth)
                    grid_pos.Rows.Add("Profile", "#" & nProfId)
                Else
                    grid_pos.Rows.Add("Depth", oStp.oFind.GetFeatureDepth(nId))
                End If

            Case "PLANAR_FACE"
                ' The return value of this call is not checked, so the rows below are always added
                ' with whatever values the variables hold afterwards.
                oStp.oFind.GetFeaturePlanarFace(nId, nFace, area, length, width, corner_x, corner_y, corner_z)
                AddGroup("Removal Boundary")
                grid_pos.Rows.Add("Path Length", length)
                grid_pos.Rows.Add("Path Width", width)
                bshowdetails = True

            Case "REGION"

            Case "ROUND_HOLE"
                ' Round hole dims
                oStp.oFind.GetFeatureHole(nId, nSolId, depth, volume_diameter, corner_x, corner_y, corner_z)
                AddGroup("Hole Dimensions")
                grid_pos.Rows.Add("Depth", depth)
                grid_pos.Rows.Add("Diameter", volume_diameter)
                ' A taper row is added only for angles above zero, so zero and negative values are
                ' hidden.
                taper_angle = oStp.oFind.GetFeatureHoleTaperAngle(nId)
                If (taper_angle > 0) Then
                    grid_pos.Rows.Add("Taper Angle", taper_angle)
                End If

                ' Round hole bottom type
                AddGroup("Hole Bottom")
                entypee1 = oStp.oFind.GetFeatureHoleBottomType(nId)
                grid_pos.Rows.Add("Bottom Type", entypee1)
                ' Only "flat with radius", "conical" and "spherical" add extra rows. "through",
                ' "flat" and any unrecognised string show just the Bottom Type row above.
                Select Case entypee1
                    Case "through"
                    Case "flat"
                    Case "flat with radius"
                        oStp.oFind.GetFeatureHoleBottomFlatWithRadius(nId, nFace, corner_radius)
                        grid_pos.Rows.Add("Bottom Radius", corner_radius)
                    Case "conical"
                        oStp.oFind.GetFeatureHoleBottomConical(nId, nFace, sweep_angle, corner_radius)
                        grid_pos.Rows.Add("Bottom Angle", sweep_angle)
                        grid_pos.Rows.Add("Bottom Radius", corner_radius)
                    Case "spherical"
                        oStp.oFind.GetFeatureHoleBottomSpherical(nId, nFace, corner_radius)
                        grid_pos.Rows.Add("Bottom Radius", corner_radius)
                End Select

            Case "SLOT"
                ' The value returned in depth is shown as the sweep length. The profile and end
                ' IDs it returns drive the two lookups that follow.
                oStp.oFind.GetFeatureSlot(nId, nProfId, nEndId2, nEndId1, depth, corner_x, corner_y, corner_z)
                grid_pos.Rows.Add("Sweep Length", depth)

                ' Get the slot profile.
                AddGroup("Swept Profile")
                ' The Square U profile is tried before Rounded U, and "Unknown" is shown when
                ' neither lookup returns True.
                If (oStp.oFind.GetFeatureProfileSquareU(nProfId, width, F1, A1, R2, A2)) Then
                    grid_pos.Rows.Add("Profile", "Square U")
                    grid_pos.Rows.Add("Radius 1", F1)
                    grid_pos.Rows.Add("Angle 1", A1)
                    grid_pos.Rows.Add("Radius 2", R2)
                    grid_pos.Rows.Add("Angle 2", A2)
                ElseIf (oStp.oFind.GetFeatureProfileRoundedU(nProfId, width)) Then
                    grid_pos.Rows.Add("Profile", "Rounded U")
                    grid_pos.Rows.Add("Width", width)
                Else
                    grid_pos.Rows.Add("Profile", "Unknown")
                End If


                ' Get the slot ends
                AddGroup("Slot Ends")
                ' CR - if opposite end is woodruff, is the corner radius defined depth or width?
                Dim slot_end_str As String
                ' The first end row is filled from nEndId2. corner_radius and R2 are shared by
                ' both end lookups, so each end's rows must be added before the next call
                ' overwrites them.
                slot_end_str = oStp.oFind.GetFeatureSlotEnd(nEndId2, corner_radius, R2)
                grid_pos.Rows.Add("End #1 Type", slot_end_str)
                ' Flat ends show two corner radii and woodruff ends show one radius. Open,
                ' radiused and loop ends show only their type.
                Select Case slot_end_str
                    Case "OPEN_SLOT_END_TYPE"
                    Case "RADIUSED_SLOT_END_TYPE"
                    Case "FLAT_SLOT_END_TYPE"
                        grid_pos.Rows.Add("Corner Radius 1", corner_radius)
                        grid_pos.Rows.Add("Corner Radius 2", R2)
                    Case "LOOP_SLOT_END_TYPE"
                    Case "WOODRUFF_SLOT_END_TYPE"
                        grid_pos.Rows.Add("Radius", corner_radius)
                End Select

                ' Second end lookup, with the same row rules as the first end.
                slot_end_str = oStp.oFind.GetFeatureSlotEnd(nEndId1, corner_radius, R2)
                grid_pos.Rows.Add("End #2 Type", slot_end_str)
                Select Case slot_end_str
                    Case "OPEN_SLOT_END_TYPE"
                    Case "RADIUSED_SLOT_END_TYPE"
                    Case "FLAT_SLOT_END_TYPE"
                        grid_pos.Rows.Add("Corner Radius 1", corner_radius)
                        grid_pos.Rows.Add("Corner Radius 2", R2)
                    Case "LOOP_SLOT_END_TYPE"
                    Case "WOODRUFF_SLOT_END_TYPE"
                        grid_pos.Rows.Add("Radius", corner_radius)
                End Select


            Case "STEP"
                ' The generic variables are reused here: sweep_angle holds the vee angle,
                ' taper_angle the tilt, corner_radius the vee corner radius and depth the sweep
                ' length.
                oStp.oFind.GetFeatureStep(nId, nProfId, sweep_angle, corner_radius, taper_angle, depth, corner_x, corner_y, corner_z)
                grid_pos.Rows.Add("Vee Angle", sweep_angle)
                grid_pos.Rows.Add("Vee Tilt", taper_angle)
                grid_pos.Rows.Add("Vee Corner Radius", corner_radius)
                grid_pos.Rows.Add("Sweep Length", depth)

            Case "GENERAL_PATTERN"
                ' Show a list of base feature locations
                AddGroup("Base Feature Locations")
                Dim i As Integer
                ' The count is read once when the loop starts. A count of 3 gives rows "Location
                ' 0" to "Location 2", and a count of 0 runs no iterations and leaves only the
                ' header.
                For i = 0 To oStp.oFind.GetDrillPointCount(nId) - 1
                    oStp.oFind.GetDrillPoint(nId, i, corner_x, corner_y, corner_z)
                    grid_pos.Rows.Add("Location " & i, corner_x & ", " & corner_y & ", " & corner_z)
                Next i

            Case "TOOLPATH_FEATURE"

        End Select

    End Sub

    ''' <summary>
    ''' Puts the explorer back into rotate mode before closing, so the view mode is reset whenever
    ''' the dialog is confirmed with OK.
    ''' </summary>
    Private Sub Done_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
        oCtl.ViewMode = CtlSTEPNCExplore.VIEW_ROTATE
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
